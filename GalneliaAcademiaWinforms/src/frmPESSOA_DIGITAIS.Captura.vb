' Handles the scanner capture step of the form. The capture link chooses one of three paths: an
' equipment-choice panel, a single-shot DigiconSagem capture, or the multi-capture panel. Each
' press of cmdCAPTURAR runs ProcessaCaptura, which asks ScannersDigitais for one capture and
' passes each success to AdicionaDigital. AdicionaDigital appends it to lstTEMPLATES, keeps
' melhor_template as the best-quality capture and rebuilds the thumbnail column through
' ListaDigitais. cmdCAP_OK_Click then checks the per-type minimum count and a duplicate before
' accepting, while lstTEMPLATES, melhor_template, tipo_biometria_selecionada and several control
' Tags form the shared state that LimparDigitais resets.
Option Explicit On

Imports Galnelia.Comum
Imports Galnelia.Comum.ScannersDigitais
Imports Galnelia.Comum.BiometriaGalnelia

Partial Public Class frmPESSOA_DIGITAIS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only one branch runs, and the last one clears earlier captures before showing the capture
    ''' panel, so a new capture round starts from an empty list.
    ''' </summary>
    Private Sub lnkCAPTURAR_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCAPTURAR.LinkClicked

        ' e is Nothing when this is called from code rather than by a real click. Tecnibra, or
        ' several scanner types other than NaoInformado, first need an equipment choice.
        If (tipo_biometria_selecionada = TiposBiometrias.TecnibraIhm And e Is Nothing) OrElse (tipos_scanner.Length > 1 And e Is Nothing And tipo_biometria_selecionada <> TiposBiometrias.NaoInformado) Then

            ' When the choice could only be Tecnibra on a single equipment, the helper confirms it
            ' itself and the selection panel is never shown.
            If TestaSomenteTecnibraComUmEquipamento() Then Exit Sub

            ' Here the equipment panel replaces the digital panel, while the Tecnibra branch below
            ' leaves pnlDIGITAL visible behind it.
            pnlDIGITAL.Visible = False
            pnlSELECIONAR_EQUIP.Visible = True
            pnlSELECIONAR_EQUIP.BringToFront()

            cmbSEL_EQUIP.Enabled = True

        ElseIf (Not e Is Nothing And tipo_biometria_selecionada = TiposBiometrias.TecnibraIhm And CInt(pnlDIGITAL.Tag) <> 0) Then

            'Aqui eu teste, pois O evento LinkClicked só era executado uma vez
            If TestaSomenteTecnibraComUmEquipamento() Then Exit Sub

            pnlSELECIONAR_EQUIP.Visible = True
            pnlSELECIONAR_EQUIP.BringToFront()

            ' Combo items are DataRowView rows whose "id" column holds a TiposBiometrias value;
            ' the first Tecnibra row is selected and, once the combo is disabled below, the user
            ' can only confirm it.
            For i As Integer = 0 To cmbSEL_EQUIP.Items.Count - 1
                If CType(CType(cmbSEL_EQUIP.Items(i), DataRowView)("id"), TiposBiometrias) = TiposBiometrias.TecnibraIhm Then
                    cmbSEL_EQUIP.SelectedIndex = i
                    Exit For
                End If
            Next

            cmbSEL_EQUIP.Enabled = False

        ElseIf (tipo_biometria_selecionada = TiposBiometrias.DigiconSagem) Then
            ' DigiconSagem captures once and accepts at once, without the capture panel.
            CapturaSagem()

        Else
            LimparDigitais()
            pnlCAPTURA.Visible = True
            pnlCAPTURA.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Runs one DigiconSagem capture with the form's buttons off, so no second capture or close can
    ''' start meanwhile; the buttons come back whether the capture failed or not.
    ''' </summary>
    Private Sub CapturaSagem()
        btnDIG_FECHAR.Enabled = False
        btnDIG_OK.Enabled = False
        lnkCAPTURAR.Enabled = False
        ' DoEvents lets the disabled buttons repaint before the scanner call runs on this same
        ' thread.
        Application.DoEvents()

        Dim scDig As New ScannersDigitais(DLLSessao)
        Dim templateSagem As TemplateScanner

        templateSagem = scDig.CapturaUma(TiposBiometrias.DigiconSagem)

        If templateSagem.Falha Then
            MsgBox(templateSagem.MensagemFalha, MsgBoxStyle.Critical)
        Else
            ' The single capture becomes the whole list, so cmdCAP_OK_Click sees a count of 1,
            ' which meets the fixed minimum of "1" it uses for DigiconSagem.
            LimparDigitais()
            AdicionaDigital(templateSagem)

            'Como nesse caso já tem template, pode aceitar automaticamente
            cmdCAP_OK_Click(Nothing, Nothing)
        End If

        cmbIMAGENS.Enabled = True
        cmdABRIR_IMAGEM.Enabled = True
        lnkCAPTURAR.Enabled = True
        btnDIG_FECHAR.Enabled = True
        btnDIG_OK.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns True after confirming the equipment choice itself, only when the selected value is
    ''' Tecnibra and both equipment combos hold exactly one item; callers exit on True.
    ''' </summary>
    Private Function TestaSomenteTecnibraComUmEquipamento() As Boolean
        If CShort(cmbSEL_EQUIP.SelectedValue) = TiposBiometrias.TecnibraIhm And cmbCAP_EQUIP.Items.Count = 1 And cmbSEL_EQUIP.Items.Count = 1 Then
            cmdOK_SEL_EQUIP_Click(Nothing, Nothing)
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub ProcessaCaptura()

        Dim t_captura As TemplateScanner
        Dim template As Byte() = Nothing

        Dim dScan As New ScannersDigitais(DLLSessao)

        ' NaoInformado keeps a single capture, so a second one is refused while one is kept.
        If (tipo_biometria_selecionada = TiposBiometrias.NaoInformado And Not IsNothing(melhor_template.Template)) Then
            MsgBox(DLLSessao.TraduzPalavra("É possível capturar somente uma biometria"), MsgBoxStyle.Critical)
            Return
        End If

        ' The wait notice is centred over the capture panel and refreshed at once so it shows
        ' before the capture call runs.
        CentralizaObjeto(pnlAVISO, pnlCAPTURA)

        pnlAVISO.Visible = True
        pnlAVISO.BringToFront()
        pnlAVISO.Refresh()

        pnlDIG_CAPS.Refresh()

        ' A non-Nothing Tag keeps the "continue" text set by the Galnelia repeat below.
        If lblAVISO.Tag Is Nothing Then lblAVISO.Text = MSG_Insira_Biometria()

        Application.DoEvents()

        ' The current best template, or Nothing before any capture, goes to CapturaUma together
        ' with the chosen equipment value.
        If Not IsNothing(melhor_template) Then template = melhor_template.Template

        t_captura = dScan.CapturaUma(tipo_biometria_selecionada, template, CInt(cmbCAP_EQUIP.SelectedValue))

        Application.DoEvents()

        If (tipo_biometria_selecionada = TiposBiometrias.Galnelia) Then
            If Not t_captura.Falha Then

                imgDIG_PRINC.Image = t_captura.Imagem

                ' Galnelia quality is a level shown as translated text, not as a number.
                lblQUALIDADE.Text = DLLSessao.TraduzPalavra(TextoQualidadeBiometria(CType(t_captura.Qualidade, QualidadeBiometria)), False, False)

                AdicionaDigital(t_captura)

                Dim configuracoes = (New BiometriaGalnelia(DLLSessao)).RetornaConfiguracaoGeral

                ' After a successful Galnelia capture, 10 stored captures stop further capturing;
                ' otherwise a best quality under the configured minimum starts another capture at
                ' once.
                If (lstTEMPLATES.Count >= 10) Then

                    MsgBox(DLLSessao.TraduzPalavra("O limite máximo de capturas foi atingido. Clique em OK para concluir o cadastro."), MsgBoxStyle.Exclamation)

                    cmdCAPTURAR.Enabled = False
                    ' The "des" Tag keeps cmdCAPTURAR disabled, because cmdCAPTURAR_Click
                    ' re-enables it only while its Tag is Nothing; LimparDigitais clears it.
                    cmdCAPTURAR.Tag = "des"

                ElseIf (melhor_template.Qualidade < configuracoes.QualidadeMinima) Then
                    ' Setting the Tag before the nested cmdCAPTURAR_Click keeps the "continue"
                    ' text through that call. The nesting repeats until the best quality reaches
                    ' the minimum, a capture fails or 10 captures are stored, and each level
                    ' clears the Tag as it returns.
                    lblAVISO.Tag = "n"
                    lblAVISO.Text = DLLSessao.TraduzPalavra("Continue informando a mesma digital várias vezes para completar o cadastro")
                    cmdCAPTURAR_Click(Nothing, Nothing)
                    lblAVISO.Tag = Nothing
                End If
            Else
                ' A failure after a cancel shows nothing; otherwise the failed image is shown with
                ' quality "0" and the scanner's message.
                If Not cancelouCaptura Then
                    imgDIG_PRINC.Image = t_captura.Imagem
                    lblQUALIDADE.Text = "0"
                    MsgBox(t_captura.MensagemFalha, MsgBoxStyle.Critical)
                End If
            End If
        Else
            ' NaoInformado, and Tecnibra with a non-zero equipment, keep the current main image. This is
            ' the same rule as in LimparDigitais.
            If tipo_biometria_selecionada <> TiposBiometrias.NaoInformado AndAlso _
                (tipo_biometria_selecionada <> TiposBiometrias.TecnibraIhm OrElse CInt(cmbCAP_EQUIP.SelectedValue) = 0) Then 'Scanner Tecnibra - Captura sem digital ele tem que exibir a imagem

                imgDIG_PRINC.Image = t_captura.Imagem

            End If

            ' For non-Galnelia types the quality label shows the raw number even when the capture
            ' failed.
            lblQUALIDADE.Text = t_captura.Qualidade.ToString()

            If Not t_captura.Falha Then

                AdicionaDigital(t_captura)
            Else

                MsgBox(t_captura.MensagemFalha, MsgBoxStyle.Critical)

            End If
        End If

        ' For NaoInformado, the first thumbnail, found by the name ListaDigitais gives it, is replaced
        ' with a fixed picture.
        If tipo_biometria_selecionada = TiposBiometrias.NaoInformado And t_captura.Qualidade > 0 Then
            ' Find also searches nested controls; if no control has that name, the (0) index
            ' throws.
            Dim pictBox As PictureBox = Me.Controls.Find("PictureBoxDig0", True)(0)

            pictBox.Image = My.Resources.mao_pqn

        End If


        pnlAVISO.Visible = False

    End Sub

    ''' <summary>
    ''' Appends every capture, then makes it melhor_template unless the current best has a strictly
    ''' higher quality. For example, with a best of 60, a new 60 replaces it and a new 59 does not.
    ''' </summary>
    Private Sub AdicionaDigital(tmp As TemplateScanner)

        lstTEMPLATES.Add(tmp)

        If Not IsNothing(melhor_template.Template) Then

            If (melhor_template.Qualidade > tmp.Qualidade) Then
            Else
                melhor_template = tmp
            End If

        Else
            melhor_template = tmp
        End If

        ListaDigitais()

    End Sub

    ''' <summary>
    ''' Rebuilds the thumbnail column from lstTEMPLATES. The loop runs backwards because disposing a
    ''' control removes it from its parent's Controls, which would shift later indexes in a forward
    ''' loop. Fonts that differ from the panel's own, such as the bold quality fonts built below,
    ''' are disposed along with their control.
    ''' </summary>
    Private Sub ListaDigitais()
        Dim LPictureBox As PictureBox
        Dim number As Integer

        For i As Integer = pnlDIG_CAPS.Controls.Count - 1 To 0 Step -1
            Dim ctl As Control = pnlDIG_CAPS.Controls(i)
            Dim fonte As Font = ctl.Font
            ctl.Dispose()
            If fonte IsNot pnlDIG_CAPS.Font Then fonte.Dispose()
        Next

        pnlDIG_CAPS.Controls.Clear()

        For number = 0 To lstTEMPLATES.Count - 1
            Dim mbiometria As New Label

            With mbiometria
                .AutoSize = True
                ' Each capture takes a 151-pixel row: for number 2 the title sits at y = 6 + 302 =
                ' 308, the picture at 324 and the quality row at 427.
                .Location = New Point(8, 6 + (151 * number))
                .Text = "Biometria " & number + 1
            End With

            pnlDIG_CAPS.Controls.Add(mbiometria)

            LPictureBox = New PictureBox

            With LPictureBox
                .BorderStyle = BorderStyle.FixedSingle
                .Size = New Size(87, 100)
                .SizeMode = PictureBoxSizeMode.Zoom
                .Location = New Point(11, 22 + (151 * number))

                ' Tecnibra with a non-zero equipment shows a fixed picture instead of the captured
                ' image, matching the kept main image in LimparDigitais.
                If (tipo_biometria_selecionada = TiposBiometrias.TecnibraIhm _
                    AndAlso CInt(cmbCAP_EQUIP.SelectedValue) <> 0) Then

                    .Image = My.Resources.biometria
                Else
                    .Image = lstTEMPLATES(number).Imagem
                End If

                ' ProcessaCaptura finds the first thumbnail by this name.
                .Name = "PictureBoxDig" & number
            End With

            pnlDIG_CAPS.Controls.Add(LPictureBox)

            ' Galnelia always shows a quality row, translated from its level. Other types hide a
            ' zero quality.
            If lstTEMPLATES(number).Qualidade <> 0 Or tipo_biometria_selecionada = TiposBiometrias.Galnelia Then
                Dim qualidade As New Label

                With qualidade
                    .AutoSize = True
                    .Location = New Point(8, 125 + (151 * number))
                    .Text = "Qualidade"
                End With

                pnlDIG_CAPS.Controls.Add(qualidade)

                Dim valorQualidade As New Label

                With valorQualidade
                    .AutoSize = False
                    .Location = New Point(67, 125 + (151 * number))
                    .Size = New Size(31, 23)
                    .TextAlign = ContentAlignment.TopRight
                    .Font = New Font(.Font, FontStyle.Bold)
                    If tipo_biometria_selecionada = TiposBiometrias.Galnelia Then
                        .Text = DLLSessao.TraduzPalavra(TextoQualidadeBiometria(CType(lstTEMPLATES(number).Qualidade, QualidadeBiometria)), False, False)
                    Else
                        .Text = lstTEMPLATES(number).Qualidade.ToString()
                    End If
                End With

                pnlDIG_CAPS.Controls.Add(valorQualidade)

            End If
        Next
    End Sub

    Private Sub btnAPAGAR_TODAS_Click(sender As System.Object, e As System.EventArgs) Handles btnAPAGAR_TODAS.Click

        LimparDigitais()

    End Sub

    Private Sub btnAPAGAR_ULTIMA_Click(sender As System.Object, e As System.EventArgs) Handles btnAPAGAR_ULTIMA.Click

        ' Removing from an empty list is skipped, but the best capture is still recomputed and the
        ' view reset.
        If lstTEMPLATES.Count <> 0 Then

            lstTEMPLATES.RemoveAt(lstTEMPLATES.Count - 1)

        End If

        melhor_template = Nothing
        For Each t As TemplateScanner In lstTEMPLATES
            ' Picks the last capture among those with the highest quality, the same tie rule
            ' AdicionaDigital uses. With qualities 50, 70, 70 the third capture wins.
            If IsNothing(melhor_template) OrElse IsNothing(melhor_template.Template) OrElse Not (melhor_template.Qualidade > t.Qualidade) Then
                melhor_template = t
            End If
        Next

        ' An emptied list goes through LimparDigitais so the main image, quality label and capture
        ' button are reset as well.
        If lstTEMPLATES.Count = 0 Then LimparDigitais() Else ListaDigitais()

    End Sub

    Private Sub pnlDIG_CAPS_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles pnlDIG_CAPS.Scroll
        pnlDIG_CAPS.Refresh()
    End Sub

    Private Sub cmdCAP_FECHAR_Click(sender As System.Object, e As System.EventArgs) Handles cmdCAP_FECHAR.Click

        LimparDigitais()

        pnlCAPTURA.Visible = False

    End Sub

    ''' <summary>
    ''' Disables capture and enables cancel for the duration of ProcessaCaptura. cancelouCaptura is
    ''' reset first so an earlier cancel does not hide this capture's failure message.
    ''' </summary>
    Private Sub cmdCAPTURAR_Click(sender As System.Object, e As System.EventArgs) Handles cmdCAPTURAR.Click
        cmdCAPTURAR.Enabled = False
        btnCAP_CANCELAR.Enabled = True

        cancelouCaptura = False

        ProcessaCaptura()

        btnCAP_CANCELAR.Enabled = False

        ' A non-Nothing Tag, set when 10 captures are reached, keeps the button disabled.
        If cmdCAPTURAR.Tag Is Nothing Then cmdCAPTURAR.Enabled = True

    End Sub

    ''' <summary>
    ''' Returns the capture panel to its empty state, with no captures, no best, quality "0",
    ''' capture enabled and the limit Tag cleared. It then redraws the now-empty thumbnail column.
    ''' </summary>
    Private Sub LimparDigitais()

        lstTEMPLATES.Clear()

        melhor_template = Nothing

        If tipo_biometria_selecionada <> TiposBiometrias.NaoInformado AndAlso (tipo_biometria_selecionada <> TiposBiometrias.TecnibraIhm OrElse CInt(cmbCAP_EQUIP.SelectedValue) = 0) Then

            imgDIG_PRINC.Image = Nothing

        End If

        lblQUALIDADE.Text = "0"

        cmbIMAGENS.Items.Clear()

        cmdCAPTURAR.Enabled = True
        cmdCAPTURAR.Tag = Nothing

        ListaDigitais()

    End Sub

    ''' <summary>
    ''' Accepts the captures only when there are at least the type's minimum count and the best
    ''' template is not already registered. On success it fills the combos, shows the best quality
    ''' and closes the capture panel; otherwise the panel stays open.
    ''' </summary>
    Private Sub cmdCAP_OK_Click(sender As System.Object, e As System.EventArgs) Handles cmdCAP_OK.Click

        Dim strMin As String
        Dim scDigitais As New ScannersDigitais(DLLSessao)

        If tipo_biometria_selecionada = TiposBiometrias.TecnibraIhm Then

            strMin = DLLSessao.LerConfig("IHM_Minimo_Cadastro")

        ElseIf tipo_biometria_selecionada = TiposBiometrias.DigiconSagem Then

            strMin = "1"

        ElseIf tipo_biometria_selecionada = TiposBiometrias.TrixXTM Then

            strMin = DLLSessao.LerConfig("TRIX_Minimo_Captura")

        ElseIf tipo_biometria_selecionada = TiposBiometrias.Anviz Then

            strMin = DLLSessao.LerConfig("Anviz_Minimo_Captura")

        ElseIf tipo_biometria_selecionada = TiposBiometrias.Galnelia Then

            Dim biometria = (New BiometriaGalnelia(DLLSessao))
            Dim config = biometria.RetornaConfiguracaoGeral()

            ' For Galnelia, a best capture below the minimum quality is never saved. The user may
            ' restart or go back, and either way this exits.
            If melhor_template.Template IsNot Nothing AndAlso melhor_template.Qualidade < config.QualidadeMinima Then
                If MsgBox(DLLSessao.TraduzPalavra("A biometria informada não é de boa qualidade. Deseja reiniciar o processo de captura?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    LimparDigitais()
                    cmdCAPTURAR_Click(Nothing, Nothing)
                End If
                Exit Sub
            Else
                strMin = config.MinimoCapturaDigitais.ToString()
            End If

        Else

            ' Any other type reads the Henry7x setting; NaoInformado reads it too but is then
            ' forced to 1.
            strMin = DLLSessao.LerConfig("Henry7x_Minimo_Captura")

        End If

        ' An empty setting falls back to 2. NaoInformado needs only 1.
        If strMin.Length = 0 Then strMin = "2"
        If tipo_biometria_selecionada = TiposBiometrias.NaoInformado Then strMin = "1"

        ' The test means Count < minimum: with strMin "3", two captures show the message and three
        ' pass. A non-numeric setting makes CInt throw here.
        If lstTEMPLATES.Count <= CInt(strMin) - 1 Then

            MsgBox(DLLSessao.TraduzPalavra("É necessário no mínimo") & " " & strMin & " " & DLLSessao.TraduzPalavra("imagens para o cadastro"), MsgBoxStyle.Exclamation)

        Else

            ' The duplicate check uses only the best template and the value in pnlDIGITAL.Tag.
            If scDigitais.ConferirDigital(tipo_biometria_selecionada, melhor_template.Template, CInt(pnlDIGITAL.Tag)) Then
                MsgBox(DLLSessao.TraduzPalavra("Esta digital já está cadastrada no banco de dados"), MsgBoxStyle.Exclamation)
            Else

                EncheCombos()

                If TiposBiometrias.Galnelia = tipo_biometria_selecionada Then
                    Me.txtQUALIDADE.Text = DLLSessao.TraduzPalavra(TextoQualidadeBiometria(CType(melhor_template.Qualidade, QualidadeBiometria)), False, False)
                Else
                    Me.txtQUALIDADE.Text = melhor_template.Qualidade.ToString()
                End If

                pnlCAPTURA.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the digital panel without clearing the captures.
    ''' </summary>
    Private Sub btnDIG_FECHAR_Click(sender As System.Object, e As System.EventArgs) Handles btnDIG_FECHAR.Click

        pnlDIGITAL.Visible = False

    End Sub

End Class
