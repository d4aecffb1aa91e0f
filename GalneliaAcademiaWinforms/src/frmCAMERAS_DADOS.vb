' Edits one camera record. Carrega_dados fills the controls from a stored camera, and EnviaDados
' builds a record from the controls, inserts or updates it, and turns the result into messages.
' xID_CAMERA is the shared state: zero means insert, any other value means update, and after a
' successful save it is reloaded so the later actions open the saved camera. Concluding, testing
' the connection and opening vendor settings all save through EnviaDados first. When restri_alt is
' set, EnviaDados skips the save entirely and just reports success.
Imports Galnelia.Comum

Public Class frmCAMERAS_DADOS
    Public xID_CAMERA As Integer
    ''' <summary>
    ''' Set only in Carrega_dados when the user may not alter cameras. EnviaDados then returns True
    ''' without asking for the password or writing, so the test and settings links still open for
    ''' the loaded camera.
    ''' </summary>
    Dim restri_alt As Boolean = False

    Sub Carrega_dados(ByVal xID As Integer)
        Cursor.Current = Cursors.WaitCursor

        Dim mDados As New Galnelia.Comum.Cameras(DLLSessao)

        Dim stuCAMERA As New Galnelia.Comum.Cameras.stuCAMERA

        ' xID_CAMERA is assigned only when the lookup succeeds. On failure the controls and
        ' xID_CAMERA keep whatever they held.
        If mDados.LocalizarCamera(xID, stuCAMERA) Then
            xID_CAMERA = xID
            txtDESCRICAO.Text = stuCAMERA.Descricao
            txtNUMERO.Text = stuCAMERA.Numero.ToString
            ' The combo's value column is the Byte id filled in EncheCombos, so the vendor is cast
            ' to Byte before being turned into text.
            Procura_Item_Combo(cboFABRICANTE, CByte(stuCAMERA.Fabricante).ToString)

            ' Only the Galnelia vendor keeps IP and port on this record; the other vendors are
            ' configured in their own forms.
            If stuCAMERA.Fabricante = Cameras.TipoFabricante.GalneliaDVR Then
                txtIP.Text = stuCAMERA.IP
                txtPORTA.Text = stuCAMERA.Porta.ToString
            End If

            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar", False, False)
            txtDESCRICAO.Focus()

            ' The alteration restriction is checked only for an existing record that was found.
            ' New records never reach this check.
            Dim RestricoesCadastros As New Comum.RestricoesCadastros(DLLSessao)
            If RestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID,
                                                             Comum.RestricoesCadastros.TiposTelasCadastro.Cameras,
                                                             Comum.RestricoesCadastros.TiposAcao.Alterar) Then
                btnCONCLUIR.Enabled = False
                restri_alt = True
            End If

        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmCAMERAS_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmCAMERAS_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ajusta_Tela()

        EncheCombos()
    End Sub

    ''' <summary>
    ''' Builds the vendor list as a table of Byte id and label. GalneliaDVR is added first so that
    ''' index 0 is that vendor.
    ''' </summary>
    Private Sub EncheCombos()
        Dim xTABELA As New DataTable

        xTABELA.Columns.Add("id", GetType(Byte))
        xTABELA.Columns.Add("descricao", GetType(String))

        xTABELA.Rows.Add(CByte(Comum.Cameras.TipoFabricante.GalneliaDVR), "Galnelia - Galnelia DVR")
        xTABELA.Rows.Add(CByte(Comum.Cameras.TipoFabricante.Seventh), "Seventh - D Guard Center")
        xTABELA.Rows.Add(CByte(Comum.Cameras.TipoFabricante.Digifort), "Digifort - Digifort Enterprise")
        xTABELA.Rows.Add(CByte(Comum.Cameras.TipoFabricante.AlphaDigi), "Alpha Digi - Alpha Digi H.264 DVR")

        cboFABRICANTE.DataSource = xTABELA
        cboFABRICANTE.DisplayMember = "descricao"
        cboFABRICANTE.ValueMember = "id"

        ' Setting the index raises SelectedIndexChanged, which hides the server panel.
        cboFABRICANTE.SelectedIndex = 0
    End Sub

    Sub Ajusta_Tela()
        Top = 30
        Left = 110

        Text = Text & " " & DLLSessao.TraduzPalavra("Câmeras", False, False)

        ' With no integration configured the vendor combo stays hidden at index 0, so every save
        ' uses the Galnelia vendor and its IP and port.
        If String.IsNullOrEmpty(DLLSessao.LerConfig("IntegracaoDRV_Sistema")) Then
            lblFABRICANTE.Visible = False
            cboFABRICANTE.Visible = False
            lnkSERVIDOR_DVR.Visible = False
        End If

        CentralizaObjeto(pnlSERVIDOR_DVR, Me)
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        If EnviaDados() Then
            ' The list form is refreshed only after a save that returned True.
            frmCAMERAS.Atualiza_Grade()
            Me.Close()
        End If
    End Sub

    Private Sub lnkTESTAR_CONN_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTESTAR_CONN.LinkClicked
        ' Saving first guarantees the capture form gets the ID of a stored camera rather than
        ' zero.
        If EnviaDados() Then
            Using f As New frmDVR_CAPTURAR
                f.AbrirCamera(xID_CAMERA, False, False, False)
                f.ShowDialog()
            End Using
        End If
    End Sub

    Private Function EnviaDados() As Boolean
        If restri_alt Then
            Return True
        End If

        ' If the password check fails or is refused, nothing is written.
        If Not Testa_Senha(Comum.Usuarios.TipoSenha.Cadastro) Then
            Return False
        End If

        Dim mDados As New Galnelia.Comum.Cameras(DLLSessao)

        Dim stuCAMERA As New Galnelia.Comum.Cameras.stuCAMERA

        stuCAMERA.Descricao = txtDESCRICAO.Text
        ' TryParse writes 0 into Numero on failure, so a text such as "12a" is saved as number 0
        ' with no message.
        Int32.TryParse(txtNUMERO.Text, stuCAMERA.Numero)
        stuCAMERA.Fabricante = CByte(cboFABRICANTE.SelectedValue)

        ' Only this vendor carries IP and port, so the other vendors leave both fields at the
        ' structure's defaults.
        If stuCAMERA.Fabricante = Cameras.TipoFabricante.GalneliaDVR Then
            stuCAMERA.IP = txtIP.Text
            Int32.TryParse(txtPORTA.Text, stuCAMERA.Porta)
        End If

        Dim xResult As Comum.Cameras.ResultadoGravacaoCamera

        ' Zero means no record is loaded yet. A successful insert is followed by the ID lookup
        ' below, so a second save updates instead of inserting again.
        If xID_CAMERA = 0 Then
            xResult = mDados.IncluirCamera(stuCAMERA)
        Else
            xResult = mDados.AlterarCamera(xID_CAMERA, stuCAMERA)
        End If

        Select Case xResult
            Case Cameras.ResultadoGravacaoCamera.DescricaoJaExistente
                MessageBox.Show("Já existe uma câmera cadastrada com esta descrição", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDESCRICAO.Focus()
                Return False

            Case Cameras.ResultadoGravacaoCamera.DescricaoVazia
                MessageBox.Show("Preencha o campo descrição", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDESCRICAO.Focus()
                Return False

            Case Cameras.ResultadoGravacaoCamera.DescricaoCaracsInvalidos
                MessageBox.Show("O campo 'Descrição' contém caracteres inválidos " & vbCr & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDESCRICAO.Focus()
                Return False

            Case Cameras.ResultadoGravacaoCamera.RegistroNaoEncontrado
                MessageBox.Show("Registro não Encontrado", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False

            Case Cameras.ResultadoGravacaoCamera.UsuarioNaoEncontrado
                MessageBox.Show("Usuário não Encontrado", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False

            Case Cameras.ResultadoGravacaoCamera.IPCaracsInvalidos
                MessageBox.Show("O campo 'IP / Nome na rede' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Opens the server panel so the IP field being focused is visible.
                pnlSERVIDOR_DVR.Visible = True
                txtIP.Focus()
                Return False

            Case Cameras.ResultadoGravacaoCamera.OK
                ' The new ID is found by description, which relies on descriptions being unique.
                ' The DescricaoJaExistente result enforces that.
                xID_CAMERA = mDados.RetornaID(stuCAMERA.Descricao)
                Return True

        End Select

        ' Any result not listed above is treated as failure and shows no message.
        Return False
    End Function

    Private Sub btnDVR_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDVR_FECHAR.Click
        pnlSERVIDOR_DVR.Visible = False
    End Sub

    Private Sub lnkSERVIDOR_DVR_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSERVIDOR_DVR.LinkClicked
        ' The record is saved before any vendor settings open. This way the vendor forms receive a
        ' stored xID_CAMERA, and a failed save stops here with its message already shown.
        If Not EnviaDados() Then
            Exit Sub
        End If

        ' The vendor is read from the combo, not from the saved record. The two match because
        ' EnviaDados just used the same value.
        Select Case CByte(cboFABRICANTE.SelectedValue)
            Case Cameras.TipoFabricante.GalneliaDVR
                pnlSERVIDOR_DVR.BringToFront()
                pnlSERVIDOR_DVR.Visible = True

            Case Cameras.TipoFabricante.Seventh
                Using f As New frmCONFIG_SEVENTH
                    f.InformaCamera(xID_CAMERA)
                    f.ShowDialog()
                End Using

            Case Cameras.TipoFabricante.Digifort
                Using f As New frmCONFIG_DIGIFORT
                    f.InformaCamera(xID_CAMERA)
                    f.ShowDialog()
                End Using

            Case Cameras.TipoFabricante.AlphaDigi
                Using f As New frmCONFIG_ALPHADIGI
                    f.InformaCamera(xID_CAMERA)
                    f.ShowDialog()
                End Using

        End Select
    End Sub

    Private Sub cboFABRICANTE_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboFABRICANTE.SelectedIndexChanged
        ' Changing the vendor hides the IP and port panel, which applies only to the Galnelia
        ' vendor, until it is reopened from the link.
        pnlSERVIDOR_DVR.Visible = False
    End Sub
End Class
