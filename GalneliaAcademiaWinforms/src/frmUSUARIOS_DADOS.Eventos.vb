' Edits one user record for the user-maintenance screen, loading nothing itself but reading and
' writing the shared xDADOS object and the xID_USUARIO key. Clicking Concluir copies every
' checkbox into xDADOS, saves it through Galnelia.Comum.Usuarios and turns each rejection code
' into a message plus a jump to the offending field. Only after a save that returns none of the
' handled codes does it rebuild the user's company, classification and equipment links from the
' checked list items. The password panels only change xDADOS in memory, so their edits reach the
' database only when Concluir is clicked afterwards.
Imports System.Windows.Forms

Partial Public Class frmUSUARIOS_DADOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the record, then its associations, then refreshes the list form and closes; any
    ''' handled rejection leaves the form open with the user's input intact.
    ''' </summary>
    Private Sub btnCONCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        Dim DadosUsuarios As New Galnelia.Comum.Usuarios(DLLSessao)
        Dim xResultado As Galnelia.Comum.Usuarios.ResultadoGravacaoUsuario

        ' Flags are copied straight from the checkboxes on every save, so xDADOS always reflects
        ' the form at the moment of the click, whatever it held before.
        xDADOS.Nome = txtNOME.Text
        xDADOS.Administrador = chkADMIN.Checked
        xDADOS.Bloqueado = chkBLOQUEADO.Checked
        xDADOS.Desativado = chkDESATIVADO.Checked
        xDADOS.PermiteIncluirContas = chkINCLUIR_CONTA.Checked
        xDADOS.PermiteAlterarContas = chkALTERAR_CONTA.Checked
        xDADOS.PermiteExcluirContas = chkEXCLUIR_CONTA.Checked
        xDADOS.PermiteIncluirPagtos = chkINCLUIR_PAGTOS.Checked
        xDADOS.PermiteAlterarPagtos = chkALTERAR_PAGTOS.Checked
        xDADOS.PermiteExcluirPagtos = chkEXCLUIR_PAGTOS.Checked

        ' An administrator gets every per-operation permission turned off and every per-operation
        ' password blanked, overriding the checkboxes just copied above; with admin unchecked, the
        ' six checkboxes and any passwords set in the restriction panel are kept.
        If xDADOS.Administrador Then
            xDADOS.PermiteIncluirContas = False
            xDADOS.PermiteAlterarContas = False
            xDADOS.PermiteExcluirContas = False

            xDADOS.PermiteIncluirPagtos = False
            xDADOS.PermiteAlterarPagtos = False
            xDADOS.PermiteExcluirPagtos = False

            xDADOS.SenhaIncluirContas = String.Empty
            xDADOS.SenhaAlterarContas = String.Empty
            xDADOS.SenhaExcluirContas = String.Empty

            xDADOS.SenhaIncluirPagtos = String.Empty
            xDADOS.SenhaAlterarPagtos = String.Empty
            xDADOS.SenhaExcluirPagtos = String.Empty
        End If

        xDADOS.BloquearEstadoPessoas = chkBloquearEstado.Checked
        xDADOS.BloquearPrincipal = chkBLOQUEAR_PRINCIPAL.Checked

        ' An unchecked restriction stores 0; when checked, the combo's SelectedValue is converted
        ' with CInt, so a combo with no selection gives whatever CInt makes of it.
        If chkCONTA_CORRENTE.Checked Then
            xDADOS.ContaCorrente = CInt(cboCONTA_CORRENTE.SelectedValue)
        Else
            xDADOS.ContaCorrente = 0
        End If

        ' SALVAR OS DADOS DO USUÁRIO
        If xID_USUARIO = 0 Then
            ' A zero key means a new user, so insertion is used; any other value updates the
            ' existing row with that key.
            xResultado = DadosUsuarios.IncluirUsuario(xDADOS)
        Else
            xResultado = DadosUsuarios.AlterarUsuario(xID_USUARIO, xDADOS)
        End If

        ' Each handled code shows a message and exits before any association is touched; a result
        ' not listed here (including success) falls through to the association rewrite below.
        Select Case xResultado
            ' The password cases reopen the password panel and select the combo index that
            ' btnSalvar and cboTIPO_SENHA use for that password: 0 entry, 1 alteration, 2
            ' communication, 3 registration, 4 deletion. The hint belongs to the entry password,
            ' hence index 0 with focus on txtDICA.
            Case Galnelia.Comum.Usuarios.ResultadoGravacaoUsuario.DicaSenhaEntradaCaracsInvalidos
                MessageBox.Show("O campo 'Dica de senha' contém caracteres inválidos. " & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                pnlSENHAS.Visible = True
                cboTIPO_SENHA.SelectedIndex = 0
                txtDICA.Focus()
                Exit Sub
            Case Galnelia.Comum.Usuarios.ResultadoGravacaoUsuario.NomeCaracsInvalidos
                MessageBox.Show("O campo 'nome' contém caracteres inválidos. " & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNOME.Focus()
                Exit Sub
            Case Galnelia.Comum.Usuarios.ResultadoGravacaoUsuario.NomeJaExistente
                MessageBox.Show("Já existe um usuário cadastrado com este nome", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNOME.Focus()
                Exit Sub
            Case Galnelia.Comum.Usuarios.ResultadoGravacaoUsuario.NomeVazio
                MessageBox.Show("Preencha o campo nome", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNOME.Focus()
                Exit Sub
            ' No field is focused here because the problem is the key, not the user's input.
            Case Galnelia.Comum.Usuarios.ResultadoGravacaoUsuario.RegistroNaoEncontrado
                MessageBox.Show("Registro não encontrado", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Case Galnelia.Comum.Usuarios.ResultadoGravacaoUsuario.SenhaAlteracaoCaracsInvalidos
                MessageBox.Show("O campo 'Senha de Alteração de acesso' contém caracteres inválidos. " & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                pnlSENHAS.Visible = True
                cboTIPO_SENHA.SelectedIndex = 1
                txtNOVA_SENHA.Focus()
                Exit Sub
            Case Galnelia.Comum.Usuarios.ResultadoGravacaoUsuario.SenhaCadastroCaracsInvalidos
                MessageBox.Show("O campo 'Senha de Cadastramento' contém caracteres inválidos. " & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                pnlSENHAS.Visible = True
                cboTIPO_SENHA.SelectedIndex = 3
                txtNOVA_SENHA.Focus()
                Exit Sub
            Case Galnelia.Comum.Usuarios.ResultadoGravacaoUsuario.SenhaComunicacaoCaracsInvalidos
                MessageBox.Show("O campo 'Senha de comunicação' contém caracteres inválidos. " & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                pnlSENHAS.Visible = True
                cboTIPO_SENHA.SelectedIndex = 2
                txtNOVA_SENHA.Focus()
                Exit Sub
            Case Galnelia.Comum.Usuarios.ResultadoGravacaoUsuario.SenhaEntradaCaracsInvalidos
                MessageBox.Show("O campo 'Senha de entrada' contém caracteres inválidos " & vbCr & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                pnlSENHAS.Visible = True
                cboTIPO_SENHA.SelectedIndex = 0
                txtNOVA_SENHA.Focus()
                Exit Sub
            Case Galnelia.Comum.Usuarios.ResultadoGravacaoUsuario.SenhaExclusaoCaracsInvalidos
                MessageBox.Show("O campo 'Senha de exclusão' contém caracteres inválidos " & vbCr & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                pnlSENHAS.Visible = True
                cboTIPO_SENHA.SelectedIndex = 4
                txtNOVA_SENHA.Focus()
                Exit Sub
            Case Galnelia.Comum.Usuarios.ResultadoGravacaoUsuario.SenhaEntradaVazia
                MessageBox.Show("Preencha o campo 'Senha de entrada'", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                pnlSENHAS.Visible = True
                cboTIPO_SENHA.SelectedIndex = 0
                txtNOVA_SENHA.Focus()
                Exit Sub
            Case Galnelia.Comum.Usuarios.ResultadoGravacaoUsuario.SenhaIncluirContasCaracsInvalidos
                ' These six cases reopen the restrictions area and call AlterarSenhaContas with 0
                ' to 5, the same order btnALT_SENHA_OK uses for pnlALTERAR_SENHA.Tag: include,
                ' alter, delete accounts, then include, alter, delete payments.
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Senha de Inclusão de Contas a Receber") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos") & " " & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                lnkRESTRI_CONTA_RECEBER_LinkClicked(sender, Nothing)
                AlterarSenhaContas(0)
                Exit Sub
            Case Galnelia.Comum.Usuarios.ResultadoGravacaoUsuario.SenhaAlterarContasCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Senha de Alteração de Contas a Receber") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos") & " " & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                lnkRESTRI_CONTA_RECEBER_LinkClicked(sender, Nothing)
                AlterarSenhaContas(1)
                Exit Sub
            Case Galnelia.Comum.Usuarios.ResultadoGravacaoUsuario.SenhaExcluirContasCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Senha de Exclusão de Contas a Receber") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos") & " " & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                lnkRESTRI_CONTA_RECEBER_LinkClicked(sender, Nothing)
                AlterarSenhaContas(2)
                Exit Sub
            Case Galnelia.Comum.Usuarios.ResultadoGravacaoUsuario.SenhaIncluirPagtosCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Senha de Inclusão de Pagamentos") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos") & " " & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                lnkRESTRI_CONTA_RECEBER_LinkClicked(sender, Nothing)
                AlterarSenhaContas(3)
                Exit Sub
            Case Galnelia.Comum.Usuarios.ResultadoGravacaoUsuario.SenhaAlterarPagtosCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Senha de Alteração de Pagamentos") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos") & " " & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                lnkRESTRI_CONTA_RECEBER_LinkClicked(sender, Nothing)
                AlterarSenhaContas(4)
                Exit Sub
            Case Galnelia.Comum.Usuarios.ResultadoGravacaoUsuario.SenhaExcluirPagtosCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Senha de Exclusão de Pagamentos") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos") & " " & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                lnkRESTRI_CONTA_RECEBER_LinkClicked(sender, Nothing)
                AlterarSenhaContas(5)
                Exit Sub
            Case Galnelia.Comum.Usuarios.ResultadoGravacaoUsuario.UsuarioNaoEncontrado
                MessageBox.Show("Usuário não encontrado", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
        End Select

        ' A new user's key is only known after insertion, so it is looked up by the name just
        ' saved; the association calls below need that key.
        If xID_USUARIO = 0 Then
            xID_USUARIO = DadosUsuarios.RetornaID(xDADOS.Nome)
        End If

        ' EXCLUIR AS EMPRESAS
        DadosUsuarios.ApagaUsuariosEmpresas(xID_USUARIO)

        ' Links are deleted first and then reinserted from the checked items, so unchecking
        ' everything (or turning the restriction off, which clears all checks) leaves the user
        ' with no company links. The "id" column is read as text and parsed with Integer.Parse,
        ' which throws if it is not an integer.
        For Each linhaEMPRESA As DataRowView In lstEMPRESAS.CheckedItems
            DadosUsuarios.IncluiUsuariosEmpresas(xID_USUARIO, Integer.Parse(linhaEMPRESA("id").ToString))
        Next

        ' EXCLUIR OS CLASSIFICACOES
        DadosUsuarios.ApagaUsuariosClassificacoes(xID_USUARIO)

        ' Same delete-then-reinsert rule as for companies, applied to classifications.
        For Each linhaCLASSIFICACAO As DataRowView In lstCLASSIFICACOES.CheckedItems
            DadosUsuarios.IncluiUsuariosClassificacoes(xID_USUARIO, Integer.Parse(linhaCLASSIFICACAO("id").ToString))
        Next

        ' EXCLUIR OS EQUIPAMENTOS
        DadosUsuarios.ApagaUsuariosEquipamentos(xID_USUARIO)

        ' Same delete-then-reinsert rule, applied to equipment.
        For Each linhaEquipamento As DataRowView In lstEQUIPAMENTOS.CheckedItems
            DadosUsuarios.IncluiUsuariosEquipamentos(xID_USUARIO, Integer.Parse(linhaEquipamento("id").ToString))
        Next

        ' The list form is refreshed before closing so a new or renamed user appears there at
        ' once.
        frmUSUARIOS.Atualiza_Grade()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Hides the password panel without reverting anything; values already accepted by btnSalvar
    ''' stay in xDADOS.
    ''' </summary>
    Private Sub btnFECHAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.pnlSENHAS.Visible = False
    End Sub
    ''' <summary>
    ''' Always opens on the entry password, which also enables the hint and expiry controls through
    ''' cboTIPO_SENHA_SelectedIndexChanged.
    ''' </summary>
    Private Sub lnkSENHAS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSENHAS.LinkClicked
        Me.cboTIPO_SENHA.SelectedIndex = 0
        Me.pnlSENHAS.Visible = True
    End Sub
    ''' <summary>
    ''' Validates and stores the password chosen in cboTIPO_SENHA into xDADOS only; persisting it
    ''' still needs Concluir.
    ''' </summary>
    Private Sub btnSalvar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        Dim xSenhaConfere As String = ""

        ' Picks the stored value to compare against the current-password box. Only the entry
        ' password (index 0) refuses an empty new value; the other four accept an empty one.
        Select Case cboTIPO_SENHA.SelectedIndex
            Case 0
                xSenhaConfere = xDADOS.SenhaEntrada
                If txtNOVA_SENHA.Text = "" Then
                    MessageBox.Show("A senha de entrada deve ser preenchida", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtNOVA_SENHA.Focus()
                    Exit Sub
                End If
            Case 1
                xSenhaConfere = xDADOS.SenhaAlteracao
            Case 2
                xSenhaConfere = xDADOS.SenhaComunicacao
            Case 3
                xSenhaConfere = xDADOS.SenhaCadastro
            Case 4
                xSenhaConfere = xDADOS.SenhaExclusao
        End Select

        ' The current password is checked only while txtSENHA_ATUAL is visible. Example: index 2
        ' with SenhaComunicacao "abc" and "abd" typed fails here; with "abc" typed, the new and
        ' repeated fields must then be equal.
        If txtSENHA_ATUAL.Visible And xSenhaConfere <> txtSENHA_ATUAL.Text Then
            MessageBox.Show("A senha atual não confere", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtSENHA_ATUAL.Focus()
            Exit Sub
        ElseIf txtNOVA_SENHA.Text <> txtR_SENHA.Text Then
            MessageBox.Show("As senhas digitadas não são iguais", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtNOVA_SENHA.Focus()
            Exit Sub
        Else
            ' Same index mapping as above; only the entry password also carries an expiry date and
            ' a hint.
            Select Case cboTIPO_SENHA.SelectedIndex
                Case 0
                    xDADOS.SenhaEntrada = txtNOVA_SENHA.Text
                    ' Text that IsDate cannot parse, such as an unfilled mask, stores Nothing
                    ' instead of a date.
                    If IsDate(mskVALIDADE.Text) Then
                        xDADOS.ValidadeSenhaEntrada = CDate(mskVALIDADE.Text)
                    Else
                        xDADOS.ValidadeSenhaEntrada = Nothing
                    End If
                    xDADOS.DicaSenhaEntrada = txtDICA.Text

                Case 1
                    xDADOS.SenhaAlteracao = txtNOVA_SENHA.Text

                Case 2
                    xDADOS.SenhaComunicacao = txtNOVA_SENHA.Text

                Case 3
                    xDADOS.SenhaCadastro = txtNOVA_SENHA.Text

                Case 4
                    xDADOS.SenhaExclusao = txtNOVA_SENHA.Text

            End Select

            MsgBox("Dados alterados com êxito", MsgBoxStyle.Information, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Index -1 occurs when the selection is cleared, and is ignored so the fields are left alone.
    ''' </summary>
    Private Sub cboTIPO_SENHA_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTIPO_SENHA.SelectedIndexChanged
        If cboTIPO_SENHA.SelectedIndex = -1 Then
            Exit Sub
        End If

        ' Typed passwords are cleared on every switch so a value entered for one password type is
        ' never saved under another.
        Me.txtSENHA_ATUAL.Text = ""
        Me.txtR_SENHA.Text = ""
        Me.txtNOVA_SENHA.Text = ""

        ' Hint, expiry and calendar button apply only to the entry password, so they are disabled
        ' for indices 1 to 4.
        If cboTIPO_SENHA.SelectedIndex = 0 Then
            Me.txtDICA.Enabled = True
            Me.mskVALIDADE.Enabled = True
            Me.btnDATA.Enabled = True
        Else
            Me.txtDICA.Enabled = False
            Me.mskVALIDADE.Enabled = False
            Me.btnDATA.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Writes the picked day in dd/MM/yyyy form into the mask, which btnSalvar later reads back
    ''' through IsDate/CDate, then hides the calendar.
    ''' </summary>
    Private Sub mc_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        Me.mskVALIDADE.Text = Me.mc.SelectionStart.ToString("dd/MM/yyyy")
        Me.mc.Visible = False
    End Sub
    ''' <summary>
    ''' Shows the calendar at fixed form coordinates, starting on the date already typed when it
    ''' parses.
    ''' </summary>
    Private Sub btnDATA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDATA.Click
        Me.mc.Left = 500
        Me.mc.Top = 102
        If IsDate(Me.mskVALIDADE.Text) Then
            Me.mc.SetDate(CDate(Me.mskVALIDADE.Text))
        End If
        Me.mc.Visible = True
    End Sub
    ''' <summary>
    ''' Focus is set on Shown rather than Load because a control cannot take focus before the form
    ''' is visible.
    ''' </summary>
    Private Sub frmUSUARIOS_DADOS_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.txtNOME.Focus()
    End Sub
    Private Sub lnkRESTRI_EMPRESAS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRESTRI_EMPRESAS.LinkClicked
        pnlEMPRESAS.Visible = True
    End Sub
    Private Sub btnEMPRESAS_FECHAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEMPRESAS_FECHAR.Click
        pnlEMPRESAS.Visible = False
    End Sub
    ''' <summary>
    ''' Turning the restriction off disables the list and unchecks every item, so Concluir then
    ''' saves no company links for the user.
    ''' </summary>
    Private Sub chkEMPRESA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEMPRESA.CheckedChanged
        If chkEMPRESA.Checked = True Then
            lstEMPRESAS.Enabled = True
        Else
            Dim Contador As Integer

            lstEMPRESAS.Enabled = False

            ' Items are unchecked by index from 0 to Count - 1; an empty list runs no iteration.
            For Contador = 0 To lstEMPRESAS.Items.Count - 1
                lstEMPRESAS.SetItemChecked(Contador, False)
            Next
        End If
    End Sub
    Private Sub lnkRESTRI_CLASSIFICACOES_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRESTRI_CLASSIFICACOES.LinkClicked
        pnlCLASSIFICACOES.Visible = True
    End Sub
    Private Sub btnCLASSIFICACOES_FECHAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCLASSIFICACOES_FECHAR.Click
        pnlCLASSIFICACOES.Visible = False
    End Sub
    ''' <summary>
    ''' Same rule as the company restriction: unchecking clears every classification so none are
    ''' saved.
    ''' </summary>
    Private Sub chkCLASSIFICACOES_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCLASSIFICACOES.CheckedChanged
        If chkCLASSIFICACOES.Checked = True Then
            lstCLASSIFICACOES.Enabled = True
        Else
            Dim Contador As Integer

            lstCLASSIFICACOES.Enabled = False

            For Contador = 0 To lstCLASSIFICACOES.Items.Count - 1
                lstCLASSIFICACOES.SetItemChecked(Contador, False)
            Next
        End If
    End Sub
    Private Sub lnkRESTRI_EQUIPAMENTOS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRESTRI_EQUIPAMENTOS.LinkClicked
        pnlEQUIPAMENTOS.Visible = True
    End Sub
    Private Sub btnEQUIPAMENTO_FECHAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEQUIPAMENTO_FECHAR.Click
        pnlEQUIPAMENTOS.Visible = False
    End Sub
    ''' <summary>
    ''' Same rule again for equipment: unchecking clears every item so no equipment links are saved.
    ''' </summary>
    Private Sub chkEQUIPAMENTOS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEQUIPAMENTOS.CheckedChanged
        If chkEQUIPAMENTOS.Checked = True Then
            lstEQUIPAMENTOS.Enabled = True
        Else
            Dim Contador As Integer

            lstEQUIPAMENTOS.Enabled = False

            For Contador = 0 To lstEQUIPAMENTOS.Items.Count - 1
                lstEQUIPAMENTOS.SetItemChecked(Contador, False)
            Next
        End If
    End Sub
    Private Sub btnALT_SENHA_FECHAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnALT_SENHA_FECHAR.Click
        pnlALTERAR_SENHA.Visible = False
    End Sub
    ''' <summary>
    ''' Stores one of the six account/payment passwords chosen by pnlALTERAR_SENHA.Tag (0 to 5) into
    ''' xDADOS, in memory only.
    ''' </summary>
    Private Sub btnALT_SENHA_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnALT_SENHA_OK.Click
        Dim xSenhaConfere As String = ""

        ' Verification runs only when chkSOLICITAR_SENHA is checked; otherwise the new value is
        ' stored with no check at all, even when empty or different from the confirmation.
        If chkSOLICITAR_SENHA.Checked = True Then
            Select Case CInt(pnlALTERAR_SENHA.Tag)
                Case 0
                    xSenhaConfere = xDADOS.SenhaIncluirContas
                Case 1
                    xSenhaConfere = xDADOS.SenhaAlterarContas
                Case 2
                    xSenhaConfere = xDADOS.SenhaExcluirContas
                Case 3
                    xSenhaConfere = xDADOS.SenhaIncluirPagtos
                Case 4
                    xSenhaConfere = xDADOS.SenhaAlterarPagtos
                Case 5
                    xSenhaConfere = xDADOS.SenhaExcluirPagtos
            End Select

            ' Checks run in order: current password, then new equals confirmation, then new not
            ' empty. Example: current correct, new "" and confirmation "" passes the second test
            ' and is rejected by the third.
            If txtALT_SENHA_ATUAL.Text <> xSenhaConfere Then
                MsgBox(DLLSessao.TraduzPalavra("A senha atual não confere"), MsgBoxStyle.Exclamation)
                txtALT_SENHA_ATUAL.Focus()
                Exit Sub
            ElseIf txtALT_SENHA_NOVA.Text <> txtALT_SENHA_CONFIRMAR.Text Then
                MsgBox(DLLSessao.TraduzPalavra("As senhas digitadas não são iguais"), MsgBoxStyle.Exclamation)
                txtALT_SENHA_NOVA.Focus()
                Exit Sub
            ElseIf txtALT_SENHA_NOVA.Text = String.Empty Then
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Nova Senha") & "'", MsgBoxStyle.Exclamation)
                txtALT_SENHA_NOVA.Focus()
                Exit Sub
            End If
        End If

        ' Same Tag mapping as above; a Tag outside 0 to 5 writes nothing, and the panel still
        ' closes.
        Select Case CInt(pnlALTERAR_SENHA.Tag)
            Case 0
                xDADOS.SenhaIncluirContas = txtALT_SENHA_NOVA.Text
            Case 1
                xDADOS.SenhaAlterarContas = txtALT_SENHA_NOVA.Text
            Case 2
                xDADOS.SenhaExcluirContas = txtALT_SENHA_NOVA.Text

            Case 3
                xDADOS.SenhaIncluirPagtos = txtALT_SENHA_NOVA.Text
            Case 4
                xDADOS.SenhaAlterarPagtos = txtALT_SENHA_NOVA.Text
            Case 5
                xDADOS.SenhaExcluirPagtos = txtALT_SENHA_NOVA.Text
        End Select

        pnlALTERAR_SENHA.Visible = False
    End Sub
    ''' <summary>
    ''' Each of the six checkboxes enables its own password link, so a password can only be set for
    ''' an operation that is currently permitted.
    ''' </summary>
    Private Sub chkINCLUIR_CONTA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkINCLUIR_CONTA.CheckedChanged
        lnkSENHA_INCLUIR_CONTA.Enabled = chkINCLUIR_CONTA.Checked
    End Sub
    Private Sub chkALTERAR_CONTA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkALTERAR_CONTA.CheckedChanged
        lnkSENHA_ALTERAR_CONTA.Enabled = chkALTERAR_CONTA.Checked
    End Sub
    Private Sub chkEXCLUIR_CONTA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEXCLUIR_CONTA.CheckedChanged
        lnkSENHA_EXCLUIR_CONTA.Enabled = chkEXCLUIR_CONTA.Checked
    End Sub
    Private Sub chkINCLUIR_PAGTOS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkINCLUIR_PAGTOS.CheckedChanged
        lnkSENHA_INCLUIR_PAGTO.Enabled = chkINCLUIR_PAGTOS.Checked
    End Sub
    Private Sub chkALTERAR_PAGTOS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkALTERAR_PAGTOS.CheckedChanged
        lnkSENHA_ALTERAR_PAGTO.Enabled = chkALTERAR_PAGTOS.Checked
    End Sub
    Private Sub chkEXCLUIR_PAGTOS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEXCLUIR_PAGTOS.CheckedChanged
        lnkSENHA_EXCLUIR_PAGTO.Enabled = chkEXCLUIR_PAGTOS.Checked
    End Sub

End Class
