''' <summary>
''' Dialog for creating or editing a holiday, made of a date and a description, and for optionally
''' limiting it to selected companies. Loading the form fills the company checklist through
''' Ajusta_Tela, and Carrega_dados then turns the form into edit mode by filling the fields and
''' re-checking the linked companies. xID_FERIADO is the shared state: 0 means a new holiday. Any
''' other value is the record being edited, and it decides whether btnCONCLUIR_Click inserts or
''' updates. After a successful save, the company links are rewritten from the checklist and the
''' parent holiday grid is refreshed.
''' </summary>
Public Class frmFERIADO_DADOS

    ''' <summary>
    ''' Stays 0 for a new holiday. Carrega_dados sets it to the loaded ID, and a successful insert
    ''' sets it to the new record's ID.
    ''' </summary>
    Public xID_FERIADO As Integer

    Public Sub Carrega_dados(ByVal xID As Integer)

        Cursor.Current = Cursors.WaitCursor

        Dim objBLL As New Galnelia.Comum.Feriados(DLLSessao)

        Dim objFeriado As New Galnelia.Comum.Feriados.stuFERIADO

        ' If the lookup fails, the form is left unchanged and xID_FERIADO keeps its previous
        ' value.
        If objBLL.LocalizarFeriado(xID, objFeriado) = True Then

            xID_FERIADO = xID

            mskDATA.Text = objFeriado.Data.ToString("dd/MM/yyyy")
            txtDESCRICAO.Text = objFeriado.Descricao

            ' A non-empty result means the holiday is limited to specific companies, so ATIVAR is
            ' switched on.
            Dim strEmpresas As String = objBLL.RetornaLigacoesEmpresas(xID)

            If strEmpresas.Length <> 0 Then

                chkATIVAR.Checked = True

                ' Drops the first and last characters before splitting. For example, a 7-character
                ' string keeps its characters at indexes 1 to 5.
                strEmpresas = strEmpresas.Substring(1, strEmpresas.Length - 2)

                Dim matEmpresa() As String = strEmpresas.Split(",")

                For xEMPRESA As Integer = 0 To matEmpresa.Length - 1

                    For yEMPRESA As Integer = 0 To lstEMPRESA.Items.Count - 1

                        ' Compares the row's "id" column as text against each trimmed piece.
                        ' Companies are re-checked only if Enche_lista has already filled the
                        ' list.
                        If DirectCast(lstEMPRESA.Items(yEMPRESA), System.Data.DataRowView)("id").ToString = matEmpresa(xEMPRESA).Trim Then
                            lstEMPRESA.SetItemChecked(yEMPRESA, True)
                            Exit For
                        End If

                    Next

                Next

            End If

            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar", False, False)
            txtDESCRICAO.Focus()

            Dim RestricoesCadastro As New Galnelia.Comum.RestricoesCadastros(DLLSessao)

            ' Concluir is disabled when the user is restricted from changing holidays. This
            ' applies only on the edit path.
            btnCONCLUIR.Enabled = Not RestricoesCadastro.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Galnelia.Comum.RestricoesCadastros.TiposTelasCadastro.Feriados, Galnelia.Comum.RestricoesCadastros.TiposAcao.Alterar)

        End If

        Cursor.Current = Cursors.Default

    End Sub

    Sub Enche_lista()
        Dim objBLL As New Galnelia.Comum.Consultas(DLLSessao)
        ' The "id" column is what Carrega_dados matches against and what SelectedValue returns on
        ' save.
        Dim dtbTab As DataTable = objBLL.RetornaTabela("select id, nome from empresas order by nome", 0, False)
        lstEMPRESA.DataSource = dtbTab
        lstEMPRESA.DisplayMember = "nome"
        lstEMPRESA.ValueMember = "id"
    End Sub

    Private Sub frmFERIADO_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmFERIADO_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ajusta_Tela()
    End Sub

    Public Sub Ajusta_Tela()
        Me.Top = 30
        Me.Left = 110
        DLLSessao.TraduzTela(Me, Nothing, False, False)
        CentralizaObjeto(pnlEMPRESAS, Me)
        Enche_lista()
        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Feriados", False, False)
        ' Places the status label 8 pixels to the right of Label1, after translation may have
        ' changed Label1's width.
        lblSTATUS.Left = Label1.Left + Label1.Width + 8
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click

        ' A failed password check returns before anything is written.
        If Testa_Senha(Galnelia.Comum.Usuarios.TipoSenha.Cadastro) = False Then
            Exit Sub
        End If

        Dim objBLL As New Galnelia.Comum.Feriados(DLLSessao)

        Dim objFeriado As New Galnelia.Comum.Feriados.stuFERIADO

        If IsDate(mskDATA.Text) = True Then
            objFeriado.Data = mskDATA.Text
        Else
            objFeriado.Data = Nothing
        End If

        objFeriado.Descricao = txtDESCRICAO.Text

        Dim Resultado As Galnelia.Comum.Feriados.ResultadoGravacaoFeriado = Nothing

        If xID_FERIADO = 0 Then
            Resultado = objBLL.IncluirFeriado(objFeriado)
        Else

            Resultado = objBLL.AlterarFeriado(xID_FERIADO, objFeriado)

        End If

        ' Each listed outcome shows a warning and keeps the form open without touching the company
        ' links. Any other result falls through to the link step.
        Select Case Resultado
            Case Galnelia.Comum.Feriados.ResultadoGravacaoFeriado.DataJaExistente
                MessageBox.Show(DLLSessao.TraduzPalavra("Já existe um feriado cadastrado nesta data", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mskDATA.Focus()
                Exit Sub
            Case Galnelia.Comum.Feriados.ResultadoGravacaoFeriado.DataVazia
                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Data", False, False) & "' " & DLLSessao.TraduzPalavra("corretamente", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mskDATA.Focus()
                Exit Sub
            Case Galnelia.Comum.Feriados.ResultadoGravacaoFeriado.DescricaoCaracsInvalidos
                MessageBox.Show(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Descrição", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos ", False, False) & vbCr & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtDESCRICAO.Focus()
                Exit Sub
            Case Galnelia.Comum.Feriados.ResultadoGravacaoFeriado.RegistroNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Registro não Encontrado", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Case Galnelia.Comum.Feriados.ResultadoGravacaoFeriado.UsuarioNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não Encontrado", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
        End Select

        If xID_FERIADO = 0 Then
            ' The new record's ID is looked up by its date. The DataJaExistente outcome keeps
            ' dates unique, so this lookup finds a single record.
            xID_FERIADO = objBLL.RetornaID(mskDATA.Text)
        Else
            ' The old company links are removed once the update has succeeded and rewritten
            ' further down from the current checks.
            objBLL.ApagaFeriadosEmpresas(xID_FERIADO)
        End If

        ' Checking no companies or all companies is treated as "applies to every company."
        ' Clearing ATIVAR here also clears every check and disables the list through
        ' chkATIVAR_CheckedChanged, so no links are written.
        If lstEMPRESA.CheckedItems.Count = 0 Or lstEMPRESA.Items.Count = lstEMPRESA.CheckedItems.Count Then
            chkATIVAR.Checked = False
        End If

        If chkATIVAR.Checked = True Then
            For x As Integer = 0 To lstEMPRESA.Items.Count - 1
                ' Selecting item x makes SelectedValue return that item's id for the insert below.
                lstEMPRESA.SelectedIndex = x
                If lstEMPRESA.GetItemChecked(x) = True Then
                    objBLL.IncluiFeriadosEmpresas(xID_FERIADO, lstEMPRESA.SelectedValue)
                End If
            Next
        End If

        ' Refreshes the parent holiday list so it shows the saved change before this dialog
        ' closes.
        frmFERIADO.Atualiza_Grade()

        Me.Close()

    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        pnlEMPRESAS.Visible = False
    End Sub

    Private Sub mc_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        ' Uses the same dd/MM/yyyy format that Carrega_dados writes into the field.
        mskDATA.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        mc.Visible = False
    End Sub

    Private Sub btnEMPRESAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEMPRESAS.Click
        pnlEMPRESAS.Visible = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        pnlEMPRESAS.Visible = False
    End Sub

    Private Sub lstEMPRESA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstEMPRESA.Click
        ' Tag holds the last index toggled here, so one click toggles an item only once. Tag
        ' starts as Nothing, which counts as -1.
        If lstEMPRESA.SelectedIndex <> -1 AndAlso lstEMPRESA.SelectedIndex <> If(lstEMPRESA.Tag Is Nothing, -1, CInt(lstEMPRESA.Tag)) Then
            ' Flips the clicked item's check mark. Because of the Tag guard, a second click on the
            ' same item does nothing until a different item has been toggled.
            If lstEMPRESA.GetItemChecked(lstEMPRESA.SelectedIndex) Then
                lstEMPRESA.SetItemChecked(lstEMPRESA.SelectedIndex, False)
            Else
                lstEMPRESA.SetItemChecked(lstEMPRESA.SelectedIndex, True)
            End If
            lstEMPRESA.Tag = lstEMPRESA.SelectedIndex
            lstEMPRESA.Refresh()
        End If
    End Sub

    Private Sub chkATIVAR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkATIVAR.CheckedChanged
        If chkATIVAR.Checked = True Then
            lstEMPRESA.Enabled = True
        Else
            lstEMPRESA.Enabled = False
            ' Turning ATIVAR off also clears all checks, so a later save writes no company links
            ' for this holiday.
            For x As Integer = 0 To lstEMPRESA.Items.Count - 1
                lstEMPRESA.SetItemChecked(x, False)
            Next
        End If
    End Sub

    Private Sub btnVALIDADE_INICIO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVALIDADE_INICIO.Click
        mc.Left = 130
        mc.Top = 60
        ' The calendar opens on the typed date only when the field holds a valid date. Otherwise
        ' it keeps its current selection.
        If IsDate(mskDATA.Text) Then
            mc.SetDate(mskDATA.Text)
        End If
        mc.Visible = True
    End Sub

End Class
