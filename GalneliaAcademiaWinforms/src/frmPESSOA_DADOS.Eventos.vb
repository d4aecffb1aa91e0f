' Event handlers for a person registration form. They open and close the form's panels and enable
' the state, schedule and access-level combos in a cascade. One calendar control, mc, is shared by
' every date field: it is placed by each field and tagged with that field's name. A photo is
' captured or loaded into arrFOTOS, and mudouFoto is flagged, both at the index selected in
' cboFOTOS. Completing the form checks the password and the class services, then calls EnviaDados,
' refreshes the owning grid and closes. Links that open related forms call EnviaDados first, so
' xID_PESSOA is set before those forms receive it.
Imports System.Data.OleDb
Imports Galnelia.Comum.frmPAI
Imports Galnelia.Comum.frmPAI_CAMPOS
Imports Galnelia.Academia
Imports Galnelia.Comum
Imports Galnelia.ControlsNet
Imports System.IO
Imports Galnelia.Comum.Classificacoes
Imports Galnelia.Comum.Usuarios
Imports Galnelia.Comum.frmPAI_GRADE

Partial Public Class frmPESSOA_DADOS
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Shows the message with the product name as caption. When adicionais is True it also reveals
    ''' the additional-data panel, so a field on that panel can receive the focus given by
    ''' componente.
    ''' </summary>
    Private Sub Mens_erro(ByVal mensagem As String, ByVal adicionais As Boolean, Optional ByVal componente As Control = Nothing)
        MessageBox.Show(mensagem, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        If adicionais = True Then pnlADICIONAIS.Visible = True
        If Not IsNothing(componente) Then componente.Focus()
    End Sub


    ''' <summary>
    ''' Opens the additional-data panel and focuses its first field. btnFECHAR hides the panel and
    ''' returns focus to btnCONCLUIR.
    ''' </summary>
    Private Sub lnkADICIONAIS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkADICIONAIS.LinkClicked
        pnlADICIONAIS.Visible = True
        txtENDERECO.Focus()
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        pnlADICIONAIS.Visible = False
        btnCONCLUIR.Focus()
    End Sub

    Private Sub lnkPROVISORIO_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPROVISORIO.LinkClicked
        ' The panel is moved to a fixed spot, (380,120), each time before it is shown. The
        ' provisional date buttons place the calendar relative to this spot.
        pnlPROVISORIO.Location = New System.Drawing.Point(380, 120)
        pnlPROVISORIO.Visible = True
        txtPROVISORIO.Focus()
    End Sub

    Private Sub mc_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mc.VisibleChanged
        ' mc overlaps several panels, so it is brought to the front whenever it appears or hides.
        mc.BringToFront()
    End Sub

    Private Sub btnPROV_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPROV_FECHAR.Click
        pnlPROVISORIO.Visible = False
    End Sub


    Private Sub cboESTADO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboESTADO.SelectedIndexChanged
        ' Index 0 enables the schedule controls, then runs the schedule handler directly. Enabling
        ' a combo raises no SelectedIndexChanged, so without that call the level controls would
        ' not follow the current schedule. Any other index clears and disables both schedule and
        ' level controls. For example, index 1 leaves cboHORARIO and cboNIVEL at -1 and disabled.
        If cboESTADO.SelectedIndex = 0 Then
            cboHORARIO.Enabled = True
            btnM_HORA.Enabled = True
            cboHORARIO_SelectedIndexChanged(Nothing, Nothing)
        Else
            cboHORARIO.SelectedIndex = -1
            cboHORARIO.Enabled = False
            btnM_HORA.Enabled = False
            cboNIVEL.SelectedIndex = -1
            cboNIVEL.Enabled = False
            btnM_NIVEL.Enabled = False
            btnOUTROS_NIVEIS.Enabled = False
        End If
    End Sub

    Private Sub cboHORARIO_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboHORARIO.EnabledChanged
        ' Keeps the schedule-functions link in step with cboHORARIO, whichever code path enables
        ' or disables the combo.
        lnkFUNCOES_HORARIOS.Enabled = cboHORARIO.Enabled
    End Sub

    Private Sub cboHORARIO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHORARIO.SelectedIndexChanged
        ' Both combos must be at index 0. cboESTADO is checked again because this handler also
        ' runs on the user's own schedule choice, not only from the state handler.
        If cboHORARIO.SelectedIndex = 0 And cboESTADO.SelectedIndex = 0 Then
            cboNIVEL.Enabled = True
            btnM_NIVEL.Enabled = True
            btnOUTROS_NIVEIS.Enabled = True
        Else
            cboNIVEL.SelectedIndex = -1
            cboNIVEL.Enabled = False
            btnM_NIVEL.Enabled = False
            btnOUTROS_NIVEIS.Enabled = False
        End If
    End Sub

    Private Sub lnkLIB_EXTRAS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLIB_EXTRAS.LinkClicked
        ' EnviaDados must return True before the related form opens. That form then receives
        ' xID_PESSOA. lnkDIGITAIS, lnkVEICULOS, lnkBLOQUEIOS_EXTRAS and lnkSERVICOS follow the
        ' same order.
        If EnviaDados() = False Then Exit Sub

        Abre_Form(frmLIBERACAOEXTRA_ESPECIFICA)
        frmLIBERACAOEXTRA_ESPECIFICA.InformaPessoa(xID_PESSOA)
    End Sub

    Private Sub btnPERGUNTAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPERGUNTAS.Click
        ' This handler does not call EnviaDados. A zero xID_PESSOA only produces the translated
        ' warning.
        If xID_PESSOA = 0 Then
            MessageBox.Show(DLLSessao.TraduzPalavra("Você deve salvar este cadastro antes de prosseguir"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Abre_Form(frmRESPOSTASADICIONAIS)
            frmRESPOSTASADICIONAIS.Carrega_dados(xID_PESSOA)
        End If
    End Sub


    Private Sub cboFOTOS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFOTOS.SelectedIndexChanged
        ' arrFOTOS runs in parallel with the cboFOTOS items. The guards skip events raised while
        ' the combo is empty, before the array exists, or with no value selected.
        If cboFOTOS.Items.Count = 0 Then Exit Sub

        If arrFOTOS Is Nothing Then Exit Sub

        If cboFOTOS.SelectedValue Is Nothing Then Exit Sub

        imgFOTO.Image = arrFOTOS(cboFOTOS.SelectedIndex)
    End Sub

    Private Sub btnM_HORA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnM_HORA.Click
        ' Both -1 and index 0 are skipped, so the first schedule entry has no detail window.
        If cboHORARIO.SelectedIndex <= 0 Then Exit Sub

        Dim frm As New frmMINI_HOR
        frm.Carrega_horario(cboHORARIO.SelectedValue)
        frm.ShowDialog()
    End Sub

    Private Sub btnM_NIVEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnM_NIVEL.Click
        ' Unlike the schedule button, index 0 is accepted here. Only "no selection" is skipped.
        If cboNIVEL.SelectedIndex = -1 Then Exit Sub

        Dim frm As New frmMINI_NIVEL
        frm.Carrega_nivel(cboNIVEL.SelectedValue)
        frm.ShowDialog()
    End Sub

    Private Sub btnVALIDADE_INICIO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVALIDADE_INICIO.Click
        ' Each date button follows the same pattern. It places mc beside its field and preloads it
        ' with the field's date when the text parses. It stores a tag ("ini", "fim", "exp",
        ' "nasc", "prov_ini" or "prov_fim") so code reading mc.Tag can tell which masked box
        ' opened it.
        mc.Left = 193
        mc.Top = 302

        ' IsDate keeps SetDate from receiving an empty or partially typed mask.
        If IsDate(mskDATA_INI.Text) = True Then
            mc.SetDate(mskDATA_INI.Text)
        End If

        mc.Visible = True
        mc.Tag = "ini"
    End Sub

    Private Sub btnVALIDADE_FIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVALIDADE_FIM.Click
        mc.Left = 193
        mc.Top = 302

        If IsDate(mskDATA_FIM.Text) = True Then
            mc.SetDate(mskDATA_FIM.Text)
        End If

        mc.Visible = True
        mc.Tag = "fim"
    End Sub

    Private Sub btnEXPEDICAO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXPEDICAO.Click
        mc.Left = 193
        mc.Top = 202

        If IsDate(mskEXPEDICAO.Text) = True Then
            mc.SetDate(mskEXPEDICAO.Text)
        End If

        mc.Visible = True
        mc.Tag = "exp"
    End Sub

    Private Sub btnNASCIMENTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNASCIMENTO.Click
        ' The birth-date field sits near the top, so the calendar opens at (453,52).
        mc.Left = 453
        mc.Top = 52

        If IsDate(mskNASCIMENTO.Text) = True Then
            mc.SetDate(mskNASCIMENTO.Text)
        End If

        mc.Visible = True
        mc.Tag = "nasc"
    End Sub

    Private Sub btnPROVISORIO_INICIO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPROVISORIO_INICIO.Click
        ' Both provisional buttons use (393,142), inside the area where pnlPROVISORIO is shown.
        ' Only the tag differs.
        mc.Left = 393
        mc.Top = 142

        If IsDate(mskPROVISORIO_INICIO.Text) = True Then
            mc.SetDate(mskPROVISORIO_INICIO.Text)
        End If

        mc.Visible = True
        mc.Tag = "prov_ini"
    End Sub

    Private Sub btnPROVISORIO_FIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPROVISORIO_FIM.Click
        mc.Left = 393
        mc.Top = 142

        If IsDate(mskPROVISORIO_FIM.Text) = True Then
            mc.SetDate(mskPROVISORIO_FIM.Text)
        End If

        mc.Visible = True
        mc.Tag = "prov_fim"
    End Sub

    Private Sub frmPESSOA_DADOS_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus is set on Shown because a focus request before the form is visible does not take
        ' effect.
        txtMATRICULA.Focus()
    End Sub

    Private Sub lnkDIGITAIS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDIGITAIS.LinkClicked
        If EnviaDados() = False Then Exit Sub

        ' A new fingerprint form is created and given the id, name and registration before
        ' Abre_Form. The extra-release and block links instead pass the id after opening a shared
        ' instance.
        Dim dg As New frmPESSOA_DIGITAIS
        dg.InformaPessoa(xID_PESSOA, txtNOME.Text, txtMATRICULA.Text)
        Abre_Form(dg)
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        ' novo is captured before EnviaDados, which may give the record an id. A new record is
        ' then detected by the zero id it had on entry.
        Dim novo As Boolean = (xID_PESSOA = 0)

        ' Nothing is validated or sent unless Testa_Senha accepts the registration-type password.
        If Not Testa_Senha(TipoSenha.Cadastro) Then Exit Sub

        Dim turmasClass As New Turmas(DLLSessao)

        ' Every class in dtTURMAS must pass VerificaServicoTurma for this person. On the first
        ' failure the class name is shown, the services form is opened through its link handler,
        ' and the save stops.
        For Each drTurma As DataRow In dtTURMAS.Rows
            If turmasClass.VerificaServicoTurma(CInt(drTurma("id")), xID_PESSOA) = False Then
                MsgBox(DLLSessao.TraduzPalavra("Não é possível incluir a turma") & " '" & drTurma("nome").ToString & "'. " &
                       DLLSessao.TraduzPalavra("Esta pessoa não está vinculada ao serviço exigido pela turma") & ".", MsgBoxStyle.Exclamation)
                lnkSERVICOS_LinkClicked(Nothing, Nothing)
                Exit Sub
            End If
        Next

        ' The button is disabled and clicou_concluir is True only while EnviaDados runs. Both are
        ' restored afterwards, so a failed send leaves the form ready to retry.
        btnCONCLUIR.Enabled = False

        clicou_concluir = True

        If EnviaDados() = True Then
            ' A classification-bound form refreshes the grid form found by name: id 7 looks for
            ' "frmPES_CLAS7", and it is refreshed only if that form is still open. Otherwise the
            ' default frmPESSOA grid is refreshed.
            If xClassifID <> 0 Then
                Dim frmPESSOA_CLASS As frmPESSOA = Application.OpenForms("frmPES_CLAS" & xClassifID.ToString)

                If Not frmPESSOA_CLASS Is Nothing Then
                    frmPESSOA_CLASS.Atualiza_Grade()
                End If
            Else
                frmPESSOA.Atualiza_Grade()
            End If

            If novo Then
                ' TestaLimitePessoas runs only after a successful send of a record that had no id
                ' on entry.
                TestaLimitePessoas()
            End If

            Me.Close()
        End If

        clicou_concluir = False

        btnCONCLUIR.Enabled = True
    End Sub

    Private Sub cmdFOTO_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFOTO_OK.Click
        ' The webcam option tries three sources in order. The first is a DVR camera, when the
        ' selected photo type's tipo_captura is CameraDVR. The second is CapturaFoto.exe, if
        ' present in the app folder. The last is frmFOTO. The other option opens a file dialog.
        ' Each success stores the image in arrFOTOS and sets mudouFoto at the selected photo
        ' index.
        pnlOPT_FOTO.Visible = False

        If optFOTO_WEBCAM.Checked Then
            Dim linha As DataRowView = CType(cboFOTOS.SelectedItem, DataRowView)

            ' AndAlso keeps CByte from running on DBNull. A null tipo_captura counts as non-DVR.
            Dim capturaDVR As Boolean = linha("tipo_captura") IsNot DBNull.Value AndAlso CByte(linha("tipo_captura")) = TiposFotos.TipoCaptura.CameraDVR

            If capturaDVR Then
                Dim frm As frmDVR_CAPTURAR = New frmDVR_CAPTURAR()
                frm.CapturarFoto = True
                ' The capture form writes into imgFOTO through ControleFoto, so after OK the image
                ' is read back from imgFOTO.
                frm.ControleFoto = imgFOTO
                frm.AbrirCamera(CInt(linha("camera_id")), False, False, False)

                If frm.ShowDialog() = DialogResult.OK Then
                    arrFOTOS(cboFOTOS.SelectedIndex) = imgFOTO.Image
                    mudouFoto(cboFOTOS.SelectedIndex) = True
                End If

                frm.Dispose()
            ElseIf File.Exists(DLLSessao.CaminhoApp & "CapturaFoto.exe") Then
                Dim processo As New Process

                ' The capture program gets the argument "admin" only for administrator users, and
                ' an empty argument otherwise.
                processo.StartInfo = New ProcessStartInfo(DLLSessao.CaminhoApp & "CapturaFoto.exe", If(DLLSessao.DadosUsuario.Administrador, "admin", ""))
                processo.Start()

                ' This loop pumps messages and sleeps 50 ms per pass, so the form keeps repainting
                ' until the external program exits. Only then is the output file read.
                While processo.HasExited = False
                    Application.DoEvents()

                    System.Threading.Thread.Sleep(50)
                End While

                processo.Dispose()

                ' The program's result is read from foto.bmp in the app folder into a byte array.
                ' The array's upper bound is Length minus 1, so a 1000-byte file gives foto(999),
                ' which holds 1000 bytes.
                If File.Exists(DLLSessao.CaminhoApp & "foto.bmp") Then
                    Using fs As New FileStream(DLLSessao.CaminhoApp & "foto.bmp", FileMode.Open)
                        Dim foto(CInt(fs.Length - 1)) As Byte

                        fs.Read(foto, 0, CInt(fs.Length))
                        '***** CRIO UMA IMAGEM INDEPENDENTE (SEM VÍNCULO AO ARQUIVO ORIGINAL), OU O MESMO PERMANECERÁ BLOQUEADO *****

                        imgFOTO.Image = Image.FromStream(New MemoryStream(foto))

                        arrFOTOS(cboFOTOS.SelectedIndex) = imgFOTO.Image
                        mudouFoto(cboFOTOS.SelectedIndex) = True
                    End Using

                    ' The file is deleted after Using closes the stream, because an open file
                    ' cannot be deleted. Deleting it also stops a later capture that produces no
                    ' file from reusing this one.
                    File.Delete(DLLSessao.CaminhoApp & "foto.bmp")
                End If
            Else
                Dim frm As New frmFOTO

                If frm.ShowDialog = DialogResult.OK Then
                    imgFOTO.Image = frm.picFOTO.Image

                    arrFOTOS(cboFOTOS.SelectedIndex) = imgFOTO.Image
                    mudouFoto(cboFOTOS.SelectedIndex) = True
                End If
            End If
        Else 'escolhendo a foto a partir de um arquivo do cliente
            Dim arq_foto As New OpenFileDialog

            With arq_foto
                .Multiselect = False
                .Filter = DLLSessao.TraduzPalavra("Arquivos de imagem") & " (*.gif; *.jpg; *.jpeg; *.bmp; *.wmf; *.png)|*.gif; *.jpg; *.jpeg; *.bmp; *.wmf; *.png"
                .Title = DLLSessao.TraduzPalavra("Selecione um arquivo") & "..."
            End With

            If arq_foto.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' The chosen file goes through Galnelia.Comum.AbrirImagem, and the result is
                ' stored like the captured images.
                imgFOTO.Image = Galnelia.Comum.AbrirImagem(arq_foto.FileName)

                arrFOTOS(cboFOTOS.SelectedIndex) = imgFOTO.Image
                mudouFoto(cboFOTOS.SelectedIndex) = True
            End If
        End If
    End Sub

    Private Sub cmdFOTO_CANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFOTO_CANCELAR.Click
        pnlOPT_FOTO.Visible = False
    End Sub


    Public Sub AtivarFiltroClassif(ByVal ClassificacaoID As Integer)
        ' xClassifID is stored here and later used by btnCONCLUIR to find the grid form for this
        ' classification.
        xClassifID = ClassificacaoID

        Dim cla As New Comum.Classificacoes(DLLSessao)
        Dim classificacao As String = cla.RetornaDescricao(ClassificacaoID)

        '***** CONFIGURACAO VISUAL *****
        Dim confTelas As New ConfigTelasPessoas(DLLSessao)
        Dim conf As ConfigTelasPessoas.stuConfigTela = confTelas.RetornaConfigTela(ClassificacaoID)

        ' The screen colour is applied only when it is neither Empty nor ARGB 0. Both count as "no
        ' colour configured".
        If conf.CorFundoTela.IsEmpty = False And conf.CorFundoTela.ToArgb <> 0 Then BackColor = conf.CorFundoTela

        cboFILTRO1.Enabled = Not conf.BloqueiaFiltro1
        cboFILTRO2.Enabled = Not conf.BloqueiaFiltro2
        cboFILTRO3.Enabled = Not conf.BloqueiaFiltro3
        cboFILTRO4.Enabled = Not conf.BloqueiaFiltro4
        cboFILTRO5.Enabled = Not conf.BloqueiaFiltro5
        '***** CONFIGURACAO VISUAL *****

        Me.Name = "frmPES_CLAS_DADOS" & ClassificacaoID.ToString
        ' The form name was just set to "frmPES_CLAS_DADOS" plus the id. The title uses the
        ' translated prefix and the classification's description.
        Me.Text = DLLSessao.TraduzPalavra("Cadastro de") & " " & classificacao

        Label1.Text = classificacao & " |"
        ' Label1's width changes with the description, so lblSTATUS is moved to 5 pixels past
        ' Label1's new right edge.
        lblSTATUS.Left = Label1.Left + Label1.Width + 5

        Label13.Enabled = False
        ' The classification is fixed for this form: its combo and label are disabled and show the
        ' description.
        cboCLASSIF.Enabled = False
        cboCLASSIF.Text = classificacao
    End Sub

    Private Sub lnkFUNCOES_HORARIOS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFUNCOES_HORARIOS.LinkClicked
        pnlFUNCOES_HORARIOS.Visible = True
    End Sub

    Private Sub btnFUNCOES_HORARIOS_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFUNCOES_HORARIOS_FECHAR.Click
        pnlFUNCOES_HORARIOS.Visible = False
    End Sub

    Private Sub lnkUSAR_SUGESTAO_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkUSAR_SUGESTAO.LinkClicked
        Dim pessoas As New Pessoas(DLLSessao)
        ' On error the suggestion's message is shown and nothing changes. Otherwise the number
        ' goes to txtMATRICULA, and also to txtFOLHA when CopiarNFolha is set.
        Dim sugestao As Pessoas.stuSUGESTAO_N_IDENTIFICADOR = pessoas.SugestaoNovoNIdentificador()

        If ((sugestao.Erro)) Then
            MsgBox(sugestao.MsgErro, MsgBoxStyle.Exclamation)
        Else
            Me.txtMATRICULA.Text = sugestao.Numero

            If sugestao.CopiarNFolha Then
                Me.txtFOLHA.Text = sugestao.Numero
            End If
        End If
    End Sub

    Private Sub lnkPROCESSOS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPROCESSOS.LinkClicked
        pnlPROCESSO.Visible = True
    End Sub

    Private Sub cmdPROC_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPROC_FECHAR.Click
        pnlPROCESSO.Visible = False
    End Sub

    Private Sub lnkLER_MIFARE_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLER_MIFARE.LinkClicked
        ' The link stays disabled for the card read, so a second click cannot start another read.
        ' On OK, n_identificador, after the call, fills txtMATRICULA. Any other code shows the
        ' returned message.
        lnkLER_MIFARE.Enabled = False

        Dim c As New CartoesMifare(DLLSessao)
        Dim retorno As CartoesMifare.stuRETORNO

        Dim n_identificador As String = ""
        retorno = c.HMifareLerGravar(CartoesMifare.TipoAcaoHMifare.Ler, n_identificador)

        If (retorno.Erro = CartoesMifare.ErroHMiFare.OK) Then
            txtMATRICULA.Text = n_identificador
        Else
            MsgBox(retorno.Mensagem, MsgBoxStyle.Exclamation)
        End If

        c = Nothing

        lnkLER_MIFARE.Enabled = True
    End Sub

    Private Sub lnkGRAVAR_MIFARE_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGRAVAR_MIFARE.LinkClicked
        ' The current registration text is written to the card. Only ErroHMiFare.OK reports
        ' success; every other code shows the message the call returned.
        lnkGRAVAR_MIFARE.Enabled = False

        Dim cMifare As New CartoesMifare(DLLSessao)
        Dim mifare As CartoesMifare.stuRETORNO

        mifare = cMifare.HMifareLerGravar(CartoesMifare.TipoAcaoHMifare.Gravar, txtMATRICULA.Text)

        Select Case mifare.Erro
            Case CartoesMifare.ErroHMiFare.OK
                MsgBox(DLLSessao.TraduzPalavra("Os dados foram gravados com sucesso"), MsgBoxStyle.Information)

            Case Else
                MsgBox(mifare.Mensagem, MsgBoxStyle.Exclamation)
        End Select

        cMifare = Nothing

        lnkGRAVAR_MIFARE.Enabled = True
    End Sub

    Private Sub txtPROVISORIO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPROVISORIO.KeyPress
        ' When letters are not allowed, a key that is neither a digit nor accepted by
        ' CharsPermitidos is dropped by setting Handled.
        If PermiteLetrasNIdentificador = False Then
            If (Char.IsDigit(e.KeyChar) = False And CharsPermitidos(e.KeyChar) = False) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub lnkVEICULOS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkVEICULOS.LinkClicked
        If EnviaDados() = False Then Exit Sub

        ' The vehicles form is modal. veiculos is replaced only on OK, and the form is disposed
        ' either way.
        Dim frmVEIC As New frmPESSOA_VEICULOS
        frmVEIC.InformarPessoa(xID_PESSOA)

        If frmVEIC.ShowDialog = DialogResult.OK Then
            veiculos = frmVEIC.RetornaVeiculos()
        End If

        frmVEIC.Dispose()
    End Sub

    Private Sub imgFOTO_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgFOTO.DoubleClick
        ' Double-click opens the current photo in frmDVR_CAPTURAR. Nothing happens when there is
        ' no image.
        If imgFOTO.Image Is Nothing Then Exit Sub

        Dim frmCapFoto As frmDVR_CAPTURAR = New frmDVR_CAPTURAR()
        frmCapFoto.AbreFotoPessoa(imgFOTO.Image)
    End Sub

    Private Sub btnOUTROS_NIVEIS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTROS_NIVEIS.Click
        pnlOUTROS_NIVEIS.BringToFront()
        pnlOUTROS_NIVEIS.Visible = True
    End Sub

    Private Sub btnOUTROS_NIVEIS_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTROS_NIVEIS_FECHAR.Click
        pnlOUTROS_NIVEIS.Visible = False
    End Sub

    Private Function AdicionarOutroNivel(ByVal Descricao As String, ByVal ID As Integer) As Boolean
        ' A linear scan by id rejects duplicates with a warning and returns False. The caller then
        ' keeps the add panel open; on True the new row is appended and the panel closes.
        For Each dr As DataRow In dtOUTROS_NIVEIS.Rows
            If CInt(dr("id")) = ID Then
                MsgBox(DLLSessao.TraduzPalavra("O Nível de Acesso selecionado já está na lista"), MsgBoxStyle.Exclamation)
                Return False
            End If
        Next

        Dim nova As DataRow = dtOUTROS_NIVEIS.NewRow
        nova("descricao") = Descricao
        nova("id") = ID

        dtOUTROS_NIVEIS.Rows.Add(nova)

        Return True
    End Function

    Private Function RemoverOutroNivel(ByVal ID As Integer) As Boolean
        For Each dr As DataRow In dtOUTROS_NIVEIS.Rows

            If CInt(dr("id")) = ID Then
                ' The function returns right after Remove, so the For Each never continues over
                ' the changed row collection. It returns False when no row has the id.
                dtOUTROS_NIVEIS.Rows.Remove(dr)
                Return True
            End If
        Next

        Return False
    End Function

    Private Sub btnREMOVER_NIVEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREMOVER_NIVEL.Click
        ' SelectedValue is Nothing when the list is empty or has no selection.
        If lstOUTROS_NIVEIS.SelectedValue Is Nothing Then Exit Sub

        RemoverOutroNivel(CInt(lstOUTROS_NIVEIS.SelectedValue))
    End Sub

    Private Sub btnADD_OUTRO_NIVEL_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD_OUTRO_NIVEL_FECHAR.Click
        pnlADD_OUTRO_NIVEL.Visible = False
    End Sub

    Private Sub btnADD_OUTRO_NIVEL_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD_OUTRO_NIVEL_OK.Click
        If cboADD_OUTRO_NIVEL.SelectedItem Is Nothing Then Exit Sub

        Dim nivel As DataRowView = CType(cboADD_OUTRO_NIVEL.SelectedItem, DataRowView)

        If AdicionarOutroNivel(nivel("descricao").ToString, CInt(nivel("id"))) = True Then pnlADD_OUTRO_NIVEL.Visible = False
    End Sub

    Private Sub btnADICIONAR_NIVEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADICIONAR_NIVEL.Click
        ' The panel is brought to the front and the first available level is preselected, so OK
        ' adds it without another click.
        pnlADD_OUTRO_NIVEL.BringToFront()
        pnlADD_OUTRO_NIVEL.Visible = True

        If cboADD_OUTRO_NIVEL.Items.Count > 0 Then
            cboADD_OUTRO_NIVEL.SelectedIndex = 0
        End If

        cboADD_OUTRO_NIVEL.Focus()
    End Sub

    Private Sub chkOUTROS_NIVEIS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOUTROS_NIVEIS.CheckedChanged
        ' The checkbox gates the list and its add and remove buttons. Unchecking it does not clear
        ' dtOUTROS_NIVEIS.
        lstOUTROS_NIVEIS.Enabled = chkOUTROS_NIVEIS.Checked

        btnADICIONAR_NIVEL.Enabled = chkOUTROS_NIVEIS.Checked
        btnREMOVER_NIVEL.Enabled = chkOUTROS_NIVEIS.Checked
    End Sub

    Private Sub lnkBLOQUEIOS_EXTRAS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBLOQUEIOS_EXTRAS.LinkClicked
        If EnviaDados() = False Then Exit Sub

        Abre_Form(frmBLOQUEIOEXTRA_ESPECIFICA)
        frmBLOQUEIOEXTRA_ESPECIFICA.InformaPessoa(xID_PESSOA)
    End Sub

    Private Sub lnkSERVICOS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSERVICOS.LinkClicked
        If EnviaDados() = False Then Exit Sub

        Dim frm As New frmPESSOA_SERVICOS
        frm.InformaPessoa(xID_PESSOA)
        Abre_Form(frm)
    End Sub


    Private Sub chkGERAR_AUTO_COBRANCA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGERAR_AUTO_COBRANCA.CheckedChanged
        ' The account selection is cleared on every toggle. Turning auto billing on requires
        ' picking an account; turning it off leaves none selected.
        cboCONTA_BOLETO.Enabled = chkGERAR_AUTO_COBRANCA.Checked
        cboCONTA_BOLETO.SelectedIndex = -1
    End Sub


End Class
