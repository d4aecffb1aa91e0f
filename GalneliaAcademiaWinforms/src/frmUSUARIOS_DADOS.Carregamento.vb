' Fills and arranges the user edit form. On Load the screen is positioned and translated,
' permission controls are locked for non-administrators, and the company, classification and
' equipment checklists are bound from queries. Carrega_dados then looks up one user, copies its
' flags, dates and audit data into the controls, and ticks the checklist rows named in the user's
' restriction strings, so those lists must already be bound when it runs. It also rearranges the
' password panel and can disable saving, depending on who is logged in. AjustaPanelContaCorrente
' hides the account permission controls when the record is an administrator.
Imports Galnelia.ControlsNet
Imports Galnelia.Comum
Imports System.Text

Partial Public Class frmUSUARIOS_DADOS
    Inherits System.Windows.Forms.Form

    Public Sub Carrega_dados(ByVal xID As Integer)
        ' The wait cursor is set back to default at the end of the method, after both the found
        ' and not-found paths.
        Cursor.Current = Cursors.WaitCursor

        Dim Classes As New Galnelia.Comum.Usuarios(DLLSessao)
        Dim Rest As RestricoesCadastros
        Dim lSQL As String
        Dim lstIDs() As String

        ' When the lookup fails, none of the controls are filled; only the account panel
        ' adjustment and the cursor reset below still run.
        If Classes.LocalizarUsuario(xID, xDADOS) Then

            xID_USUARIO = xID

            txtNOME.Text = xDADOS.Nome
            chkADMIN.Checked = xDADOS.Administrador
            chkBLOQUEADO.Checked = xDADOS.Bloqueado
            chkDESATIVADO.Checked = xDADOS.Desativado
            txtDICA.Text = xDADOS.DicaSenhaEntrada

            chkINCLUIR_CONTA.Checked = xDADOS.PermiteIncluirContas
            chkALTERAR_CONTA.Checked = xDADOS.PermiteAlterarContas
            chkEXCLUIR_CONTA.Checked = xDADOS.PermiteExcluirContas
            chkINCLUIR_PAGTOS.Checked = xDADOS.PermiteIncluirPagtos
            chkALTERAR_PAGTOS.Checked = xDADOS.PermiteAlterarPagtos
            chkEXCLUIR_PAGTOS.Checked = xDADOS.PermiteExcluirPagtos
            chkBloquearEstado.Checked = xDADOS.BloquearEstadoPessoas
            chkBLOQUEAR_PRINCIPAL.Checked = xDADOS.BloquearPrincipal

            ' An account value of 0 means no account is linked, so the checkbox and combo keep
            ' whatever state they already had.
            If xDADOS.ContaCorrente <> 0 Then
                Me.chkCONTA_CORRENTE.Checked = True
                Me.cboCONTA_CORRENTE.SelectedValue = xDADOS.ContaCorrente
            End If

            ' For a Date, Nothing is the default value, so an unset expiry leaves the masked box
            ' empty instead of showing the default date.
            If xDADOS.ValidadeSenhaEntrada <> Nothing Then
                mskVALIDADE.Text = xDADOS.ValidadeSenhaEntrada.ToString("dd/MM/yyyy")
            End If


            txtINCLUIDO.Text = Classes.RetornaNome(xDADOS.ControleReg.CriacaoIDUsuario) & " - " & xDADOS.ControleReg.CriacaoData.ToString("dd/MM/yyyy HH:mm:ss")
            ' An ID of 0 means the record was never altered, so the altered box is left unchanged.
            If xDADOS.ControleReg.AlteracaoIDUsuario <> 0 Then
                txtALTERADO.Text = Classes.RetornaNome(xDADOS.ControleReg.AlteracaoIDUsuario) & " - " & xDADOS.ControleReg.AlteracaoData.ToString("dd/MM/yyyy HH:mm:ss")
            End If

            lSQL = Classes.RetornaRestricoesEmpresas(xID_USUARIO)
            If lSQL <> "" Then
                ' The first and last characters are stripped and the rest is split on commas. For
                ' example, "(3, 7)" becomes "3, 7" and then "3" and " 7", which are trimmed before
                ' comparing.
                lstIDs = lSQL.Substring(1, lSQL.Length - 2).Split(",".ToCharArray)
                Me.chkEMPRESA.Checked = True

                For Each strID As String In lstIDs
                    For indLst = 0 To Me.lstEMPRESAS.Items.Count - 1
                        ' IDs are compared as text against each row's id column. Exit For stops at
                        ' the first match, and an ID with no matching row is skipped silently.
                        If CType(lstEMPRESAS.Items(indLst), DataRowView)("id").ToString = strID.Trim Then
                            Me.lstEMPRESAS.SetItemChecked(indLst, True)
                            Exit For
                        End If
                    Next
                Next
            End If

            lSQL = Classes.RetornaRestricoesClassif(xID_USUARIO)
            If lSQL <> "" Then
                lstIDs = lSQL.Substring(1, lSQL.Length - 2).Split(",".ToCharArray)
                Me.chkCLASSIFICACOES.Checked = True

                For Each strID As String In lstIDs
                    For indLst = 0 To Me.lstCLASSIFICACOES.Items.Count - 1
                        If CType(lstCLASSIFICACOES.Items(indLst), DataRowView)("id").ToString = strID.Trim Then
                            Me.lstCLASSIFICACOES.SetItemChecked(indLst, True)
                            Exit For
                        End If
                    Next
                Next
            End If

            lSQL = Classes.RetornaRestricoesEquipamentos(xID_USUARIO)
            If lSQL <> "" Then
                lstIDs = lSQL.Substring(1, lSQL.Length - 2).Split(",".ToCharArray)
                Me.chkEQUIPAMENTOS.Checked = True

                For Each strID As String In lstIDs
                    For indLst = 0 To lstEQUIPAMENTOS.Items.Count - 1
                        If CType(lstEQUIPAMENTOS.Items(indLst), DataRowView)("id").ToString = strID.Trim Then
                            lstEQUIPAMENTOS.SetItemChecked(indLst, True)
                            Exit For
                        End If
                    Next
                Next
            End If

            pnlUSUARIOS.Visible = True

            ' On the user's own record, the blocked, deactivated, principal, state and admin flags
            ' cannot be edited.
            If DLLSessao.DadosUsuario.ID = xID Then
                chkBLOQUEADO.Enabled = False
                chkDESATIVADO.Enabled = False
                chkBLOQUEAR_PRINCIPAL.Enabled = False
                chkBloquearEstado.Enabled = False
                chkADMIN.Enabled = False
            Else
                ' An administrator editing another user gets no current-password field, and every
                ' control below it moves up one slot.
                If DLLSessao.DadosUsuario.Administrador Then
                    txtSENHA_ATUAL.Visible = False
                    lblSENHA_ATUAL.Visible = False

                    ' Each control takes the Top of the one above it, working from the bottom up.
                    ' Each assignment therefore reads a position before that control is itself
                    ' moved, and reordering these lines would copy positions that have already
                    ' shifted.
                    lblVALIDADE_SENHA.Top = lblDICA_SENHA.Top
                    mskVALIDADE.Top = txtDICA.Top
                    btnDATA.Top = txtDICA.Top

                    lblDICA_SENHA.Top = lblCONFIRMAR_SENHA.Top
                    txtDICA.Top = txtR_SENHA.Top

                    lblCONFIRMAR_SENHA.Top = lblN_SENHA.Top
                    txtR_SENHA.Top = txtNOVA_SENHA.Top

                    lblN_SENHA.Top = lblSENHA_ATUAL.Top
                    txtNOVA_SENHA.Top = txtSENHA_ATUAL.Top

                    ' The button and the panel shrink by one text box height, which is the height
                    ' freed by hiding the current-password field.
                    btnSalvar.Top -= txtSENHA_ATUAL.Height
                    pnlSENHAS.Height -= txtSENHA_ATUAL.Height
                End If
            End If
            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar", False, False)
            txtNOME.Focus()

            Rest = New RestricoesCadastros(DLLSessao)
            ' A True result means the logged-in user is restricted from altering user records, so
            ' both save buttons are disabled while the data stays visible.
            If Rest.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.USUARIOS, RestricoesCadastros.TiposAcao.Alterar) Then
                btnCONCLUIR.Enabled = False
                btnSalvar.Enabled = False
            End If
        End If

        AjustaPanelContaCorrente(xDADOS.Administrador)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Only hides controls: passing False does not show again anything an earlier call with True
    ''' hid.
    ''' </summary>
    Public Sub AjustaPanelContaCorrente(Administrador As Boolean)
        If Administrador Then
            Me.chkINCLUIR_CONTA.Visible = False
            Me.chkALTERAR_CONTA.Visible = False
            Me.chkEXCLUIR_CONTA.Visible = False

            Me.chkINCLUIR_PAGTOS.Visible = False
            Me.chkALTERAR_PAGTOS.Visible = False
            Me.chkEXCLUIR_PAGTOS.Visible = False

            Me.lnkSENHA_INCLUIR_CONTA.Visible = False
            Me.lnkSENHA_INCLUIR_PAGTO.Visible = False
            Me.lnkSENHA_ALTERAR_CONTA.Visible = False
            Me.lnkSENHA_ALTERAR_PAGTO.Visible = False
            Me.lnkSENHA_EXCLUIR_CONTA.Visible = False
            Me.lnkSENHA_EXCLUIR_PAGTO.Visible = False

            Me.lblCONTA_CORRENTE.Visible = False
            Me.chkCONTA_CORRENTE.Visible = False
            Me.cboCONTA_CORRENTE.Visible = False

            ' 200 is the panel height used once the account permission rows are hidden.
            Me.pnlRESTRI_CONTAS.Height = 200
        End If
    End Sub

    Private Sub Ajusta_Tela()
        Dim Consultas As Comum.Consultas

        Me.Top = 110
        Me.Left = 110
        Me.Text += " " & DLLSessao.TraduzPalavra("Usuários", False, False)

        pnlSENHAS.Left = 390
        pnlSENHAS.Top = 40

        ' Only administrators can toggle the admin flag. The non-administrator block below sets
        ' this to False again along with the other restricted controls.
        chkADMIN.Enabled = DLLSessao.DadosUsuario.Administrador

        CentralizaObjeto(Me.pnlEMPRESAS, Me)
        CentralizaObjeto(Me.pnlCLASSIFICACOES, Me)
        CentralizaObjeto(Me.pnlEQUIPAMENTOS, Me)
        CentralizaObjeto(Me.pnlRESTRI_CONTAS, Me)
        ' The password panel is centred inside the account restrictions panel, not inside the
        ' form.
        CentralizaObjeto(Me.pnlALTERAR_SENHA, Me.pnlRESTRI_CONTAS)

        With Me.cboTIPO_SENHA
            .Items.Add("Entrada Sistema")
            .Items.Add("Alteração de acesso")
            .Items.Add("Comunicação")
            .Items.Add("Cadastramento")
            .Items.Add("Exclusão")
        End With

        ' Non-administrators get a read-only view of status flags, restriction links and account
        ' permissions.
        If Not DLLSessao.DadosUsuario.Administrador Then
            chkADMIN.Enabled = False
            chkDESATIVADO.Enabled = False
            chkBLOQUEADO.Enabled = False
            chkBloquearEstado.Enabled = False
            chkBLOQUEAR_PRINCIPAL.Enabled = False
            Me.lnkRESTRI_CLASSIFICACOES.Enabled = False
            Me.lnkRESTRI_EMPRESAS.Enabled = False
            Me.lnkRESTRI_EQUIPAMENTOS.Enabled = False
            Me.chkINCLUIR_CONTA.Enabled = False
            Me.chkALTERAR_CONTA.Enabled = False
            Me.chkEXCLUIR_CONTA.Enabled = False
            Me.chkINCLUIR_PAGTOS.Enabled = False
            Me.chkALTERAR_PAGTOS.Enabled = False
            Me.chkEXCLUIR_PAGTOS.Enabled = False
            Me.chkCONTA_CORRENTE.Enabled = False
            Me.cboCONTA_CORRENTE.Enabled = False
        End If

        With Me.cboCONTA_CORRENTE
            Dim str As New StringBuilder

            Consultas = New Comum.Consultas(DLLSessao)

            str.Append("SELECT ID, DESCRICAO FROM contas_correntes")
            str.Append(" ORDER BY DESCRICAO")

            ' The combo is bound to ID/DESCRICAO, so the SelectedValue set in Carrega_dados is
            ' matched against ID.
            .DataSource = Consultas.RetornaTabela(str.ToString(), 0, False)
            .DisplayMember = "DESCRICAO"
            .ValueMember = "ID"

            ' The first account is preselected whenever any exist, and Carrega_dados replaces this
            ' only when the user has a linked account.
            If .Items.Count > 0 Then
                .SelectedIndex = 0
            End If
        End With

    End Sub

    ''' <summary>
    ''' Each list keeps the id column as its value, because Carrega_dados reads "id" from each
    ''' DataRowView to tick the restricted rows.
    ''' </summary>
    Private Sub PreencheListas()
        Dim Consultas As New Galnelia.Comum.Consultas(DLLSessao)

        Me.lstEMPRESAS.DataSource = Consultas.RetornaTabela("select id, nome from empresas order by nome", 0, False)
        Me.lstEMPRESAS.DisplayMember = "nome"
        Me.lstEMPRESAS.ValueMember = "id"

        Me.lstCLASSIFICACOES.DataSource = Consultas.RetornaTabela("select id, descricao from classificacoes order by descricao", 0, False)
        Me.lstCLASSIFICACOES.DisplayMember = "descricao"
        Me.lstCLASSIFICACOES.ValueMember = "id"

        ' The displayed text joins code and description, and the rows are sorted by code.
        Me.lstEQUIPAMENTOS.DataSource = Consultas.RetornaTabela("select id, codigo + ' - ' + descricao as descricao from equipamentos order by codigo", 0, False)
        Me.lstEQUIPAMENTOS.DisplayMember = "descricao"
        Me.lstEQUIPAMENTOS.ValueMember = "id"
    End Sub

    Private Sub frmUSUARIOS_DADOS_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Screen setup runs first, then the checklists are bound, so both are ready before any
        ' later Carrega_dados call fills them.
        Ajusta_Tela()
        PreencheListas()
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCANCELAR.Click
        ' Closes without saving anything.
        Me.Close()
    End Sub

End Class
