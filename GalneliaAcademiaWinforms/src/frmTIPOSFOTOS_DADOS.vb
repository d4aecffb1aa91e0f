' Dialog for creating or editing one photo type, covering its description, order, capture source
' (webcam or DVR camera) and the flag for showing it in access views. On Load, Ajusta_Tela
' positions the form, shows the capture panel only when the DVR capture setting is on, and fills
' the camera list. Carrega_dados then loads an existing record into the controls and remembers its
' ID. The save button either inserts a record (ID 0) or updates one, reports each error result,
' and on success refreshes the parent grid on frmTIPOSFOTOS and closes.
Imports Galnelia.Comum
Imports System.Windows.Forms

Public Class frmTIPOSFOTOS_DADOS

    ''' <summary>
    ''' Zero means a new record, so saving inserts; only Carrega_dados sets a nonzero value, and
    ''' only when the lookup succeeds.
    ''' </summary>
    Public xID_FOTO As Integer

    ''' <summary>
    ''' If the lookup fails, nothing is filled, the ID stays as it was and the save button keeps its
    ''' current state. The capture options are read from the panel and camera list that Ajusta_Tela
    ''' prepares, so Load must run first.
    ''' </summary>
    Public Sub Carrega_dados(ByVal xID As Integer)

        Dim InfoFoto As TiposFotos.stuFOTO
        Dim clsFoto As New TiposFotos(DLLSessao)
        Dim cls_rest As RestricoesCadastros

        Cursor.Current = Cursors.WaitCursor

        InfoFoto = New TiposFotos.stuFOTO

        If clsFoto.LocalizarTipoFoto(xID, InfoFoto) Then

            xID_FOTO = xID

            txtDESCRICAO.Text = InfoFoto.Descricao
            txtORDEM.Text = InfoFoto.Ordem.ToString

            ' The capture choice is restored only when the panel is visible; otherwise both
            ' options keep their designer defaults.
            If pnlCAPTURA.Visible Then
                If InfoFoto.TipoCaptura = TiposFotos.TipoCaptura.WebCam Then
                    optCAPTURA_WEBCAM.Checked = True
                Else
                    optCAPTURA_DVR.Checked = True
                    Procura_Item_Combo(cmbCAMERA, InfoFoto.CameraID.ToString)
                End If
            End If

            chkMOSTRAR_VISU.Checked = InfoFoto.MostrarVisuAcessos

            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar")
            txtDESCRICAO.Focus()

            cls_rest = New RestricoesCadastros(DLLSessao)
            ' Saving is blocked when the restriction check returns True for this user on the
            ' Alterar action. This applies only to loaded records; new ones skip the check.
            btnCONCLUIR.Enabled = Not cls_rest.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.TiposFotosCadastro, RestricoesCadastros.TiposAcao.Alterar)

        End If

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub frmTIPOSFOTOS_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmTIPOSFOTOS_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Ajusta_Tela()

    End Sub

    Public Sub Ajusta_Tela()

        Dim Cls_Cons As Consultas

        Me.Top = 30
        Me.Left = 110

        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Tipos de Fotos")

        ' This is an exact text comparison, so only the literal setting value "True" shows the
        ' panel.
        pnlCAPTURA.Visible = (DLLSessao.LerConfig("DVR_Capturar_Foto") = "True")

        Cls_Cons = New Consultas(DLLSessao)
        With cmbCAMERA
            .DataSource = Cls_Cons.RetornaTabela("SELECT ID, DESCRICAO FROM CAMERAS ORDER BY DESCRICAO")
            .DisplayMember = "descricao"
            .ValueMember = "id"
        End With

    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        Dim tipoFOTO As TiposFotos.stuFOTO
        Dim cls_Fotos As TiposFotos
        Dim Resultado As TiposFotos.ResultadoGravacaoTiposFotos

        ' A failed password check ends the save with no message.
        If Not Testa_Senha(Usuarios.TipoSenha.Alteracao) Then Exit Sub

        If optCAPTURA_DVR.Checked Then
            ' SelectedValue is Nothing when the camera table is empty or no item is selected. The
            ' check applies only to the DVR option, since webcam capture needs no camera.
            If cmbCAMERA.SelectedValue Is Nothing Then
                MsgBox("Selecione uma camera corretamente", MsgBoxStyle.Exclamation)
                cmbCAMERA.Focus()
                Exit Sub
            End If
        End If

        cls_Fotos = New TiposFotos(DLLSessao)
        tipoFOTO = New TiposFotos.stuFOTO

        tipoFOTO.Descricao = txtDESCRICAO.Text

        If optCAPTURA_WEBCAM.Checked Then
            tipoFOTO.TipoCaptura = TiposFotos.TipoCaptura.WebCam
        Else
            tipoFOTO.TipoCaptura = TiposFotos.TipoCaptura.CameraDVR

            tipoFOTO.CameraID = CType(cmbCAMERA.SelectedValue, Integer)
        End If

        tipoFOTO.MostrarVisuAcessos = chkMOSTRAR_VISU.Checked

        ' A new type is placed after the rows now in the parent grid; for example, 4 rows give
        ' order 5.
        If xID_FOTO = 0 Then
            tipoFOTO.Ordem = frmTIPOSFOTOS.dgvGRADE.Rows.Count + 1
            Resultado = cls_Fotos.IncluirTipoFoto(tipoFOTO)
        Else
            ' When the order text is not a number, TryParse leaves Ordem at 0.
            Integer.TryParse(txtORDEM.Text, tipoFOTO.Ordem)
            Resultado = cls_Fotos.AlterarTipoFoto(xID_FOTO, tipoFOTO)
        End If

        ' Each listed error shows a message and keeps the form open for correction. Any other
        ' result, including success, falls through to refreshing the grid and closing.
        Select Case Resultado
            Case TiposFotos.ResultadoGravacaoTiposFotos.DescricaoCaracsInvalidos
                MessageBox.Show("O campo 'Descrição' contém caracteres inválidos " & Chr(13) & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDESCRICAO.Focus()

                Exit Sub
            Case TiposFotos.ResultadoGravacaoTiposFotos.DescricaoJaExistente
                MessageBox.Show("Já existe um tipo de foto cadastrado com esta descrição", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDESCRICAO.Focus()

                Exit Sub
            Case TiposFotos.ResultadoGravacaoTiposFotos.DescricaoVazia
                MessageBox.Show("Preencha o campo descrição", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDESCRICAO.Focus()

                Exit Sub
            Case TiposFotos.ResultadoGravacaoTiposFotos.RegistroNaoEncontrado
                MessageBox.Show("Registro não Encontrado", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Exit Sub
            Case TiposFotos.ResultadoGravacaoTiposFotos.UsuarioNaoEncontrado
                MessageBox.Show("Usuário não Encontrado", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Exit Sub
            Case TiposFotos.ResultadoGravacaoTiposFotos.CameraInvalida
                MessageBox.Show("Câmera Inválida", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Exit Sub
        End Select

        frmTIPOSFOTOS.Atualiza_Grade()
        Me.Close()

    End Sub

    Private Sub optCAPTURA_WEBCAM_CheckedChanged(ByVal sender As System.Object, e As System.EventArgs) Handles optCAPTURA_WEBCAM.CheckedChanged
        ' The camera list can be used only while the webcam option is unchecked, which with two
        ' options means DVR is chosen.
        If optCAPTURA_WEBCAM.Checked Then
            cmbCAMERA.Enabled = False
        Else
            cmbCAMERA.Enabled = True
        End If
    End Sub

End Class
