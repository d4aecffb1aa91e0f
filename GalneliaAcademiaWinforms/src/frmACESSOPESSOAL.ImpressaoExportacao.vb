' Prints and exports a person's access records using the filters chosen on this form. Printing
' turns each active filter into a caption (subtitle) and builds a comma-separated list of the
' checked equipment values. It then queries either the listing data or the presence data and binds
' the result to the matching Stimulsoft template. Exporting runs in steps: btnEXPORTAR shows the
' file panel with the last saved path, btnABRIR lets the user pick a file, and btnGERAR validates
' the folder and appends the text from ArquivoExportacaoAcessosPessoal to that file. Both paths
' read the same filter combos and equipment list, and the other handlers reset or adjust those
' controls.
Imports Galnelia.Academia.Relatorios
Imports System.IO
Imports Galnelia.Comum
Imports Galnelia.ControlsNet
Imports System.Text
Imports Stimulsoft.Report

Partial Public Class frmACESSOPESSOAL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Disables the button and shows the wait cursor while the report is built. Both are restored
    ''' only after the preview opens.
    ''' </summary>
    Private Sub btnIMP_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIMP_OK.Click

        Me.btnIMP_OK.Enabled = False
        Cursor.Current = Cursors.WaitCursor

        Dim Filtro1, Filtro2, Filtro3, Filtro4, Filtro5 As Integer
        Dim LinhasEvento As Galnelia.Academia.Relatorios.stuRELATORIO
        Dim objAcademia As New Galnelia.Academia.Relatorios(DLLSessao)
        Dim objREPORT As New Stimulsoft.Report.StiReport
        Dim sbSUBTITULO As New StringBuilder

        ' The subtitle starts with the raw text of the date boxes. Each later block appends " -
        ' label: value" only when that filter narrows the result, so with every filter at its
        ' default the subtitle is only the date range.
        sbSUBTITULO.Append("De: ").Append(Me.mskDATA_INI.Text).Append(" até ").Append(Me.mskDATA_FIM.Text)

        If CInt(Me.cboEMPRESA.SelectedValue) <> 0 Then
            sbSUBTITULO.Append(" - Empresa: ").Append(Me.cboEMPRESA.Text)
        End If

        If CInt(Me.cboCLASSIF.SelectedValue) <> 0 Then
            sbSUBTITULO.Append(" - Classificação: ").Append(Me.cboCLASSIF.Text)
        End If

        ' The hour range goes into the subtitle only when both boxes parse as dates. The raw text
        ' is still passed to the query either way.
        If IsDate(Me.mskHORA_INI.Text) And IsDate(Me.mskHORA_FIM.Text) Then
            sbSUBTITULO.Append(" - Hora entre: ").Append(Me.mskHORA_INI.Text).Append(" e ").Append(Me.mskHORA_FIM.Text)
        End If

        ' Index 0 of the combo is the "all" entry, so subtracting 1 maps it to -1 and adds no
        ' text. For example, SelectedIndex 2 becomes Case 1 and appends "Somente Liberados". The
        ' query below receives the unshifted SelectedIndex.
        Select Case Me.cboTIPO.SelectedIndex - 1 ' -1 <- (Nao inclui "Todos") 
            Case 0
                sbSUBTITULO.Append(" - Somente Bloqueados")
            Case 1
                sbSUBTITULO.Append(" - Somente Liberados")
        End Select

        Select Case Me.cboSENTIDO.SelectedIndex - 1 ' -1 <- (Nao inclui "Todos") 
            Case 0
                sbSUBTITULO.Append(" - Somente Entradas")
            Case 1
                sbSUBTITULO.Append(" - Somente Saídas")
            Case 2
                sbSUBTITULO.Append(" - Somente Registros")
        End Select

        ' The peripheral value is converted to Byte and compared with TiposPerifericos members. A
        ' value matching none of them adds nothing to the subtitle.
        Select Case CByte(Me.cboPERIFERICO.SelectedValue)
            Case TiposPerifericos.NaoInformado : sbSUBTITULO.Append(" - Periférico: (Não informado)")
            Case TiposPerifericos.Teclado : sbSUBTITULO.Append(" - Periférico: Teclado")
            Case TiposPerifericos.Barras : sbSUBTITULO.Append(" - Periférico: Barras")
            Case TiposPerifericos.Proximidade : sbSUBTITULO.Append(" - Periférico: Proximidade")
            Case TiposPerifericos.Mifare : sbSUBTITULO.Append(" - Periférico: Mifare")
            Case TiposPerifericos.Biometria : sbSUBTITULO.Append(" - Periférico: Biometria")
            Case TiposPerifericos.Outros : sbSUBTITULO.Append(" - Periférico: Outros")
        End Select

        ' SelectedIndex 0 is treated as "no filter". The caption uses the label text, so the
        ' subtitle names each dynamic filter the way the form shows it.
        If Me.cboFILTRO1.SelectedIndex > 0 Then
            sbSUBTITULO.Append(" - ").Append(Me.lblFILTRO1.Text).Append(": ")
            sbSUBTITULO.Append(Me.cboFILTRO1.Text)
        End If

        If Me.cboFILTRO2.SelectedIndex > 0 Then
            sbSUBTITULO.Append(" - ").Append(Me.lblFILTRO2.Text).Append(": ")
            sbSUBTITULO.Append(Me.cboFILTRO2.Text)
        End If

        If Me.cboFILTRO3.SelectedIndex > 0 Then
            sbSUBTITULO.Append(" - ").Append(Me.lblFILTRO3.Text).Append(": ")
            sbSUBTITULO.Append(Me.cboFILTRO3.Text)
        End If

        If Me.cboFILTRO4.SelectedIndex > 0 Then
            sbSUBTITULO.Append(" - ").Append(Me.lblFILTRO4.Text).Append(": ")
            sbSUBTITULO.Append(Me.cboFILTRO4.Text)
        End If

        If Me.cboFILTRO5.SelectedIndex > 0 Then
            sbSUBTITULO.Append(" - ").Append(Me.lblFILTRO5.Text).Append(": ")
            sbSUBTITULO.Append(Me.cboFILTRO5.Text)
        End If

        If Me.cboFUNCAO.SelectedIndex > 0 Then
            sbSUBTITULO.Append(" - Função: ").Append(Me.cboFUNCAO.Text)
        End If

        If Me.chkPRIMEIRO_ULTIMO.Checked Then
            sbSUBTITULO.Append(" - Somente primeiro e último acesso diário")
        End If

        ' PessoaId stays 0 when "print all" is checked. Otherwise it comes from the selected name.
        Dim PessoaId As Integer = 0

        If Not Me.chkIMP_TODOS.Checked Then
            PessoaId = CInt(Me.cboNOME.SelectedValue)
        End If

        Dim sb As New StringBuilder

        ' SelectedValue only reflects the selected item, so each checked item is selected in turn
        ' before its value is read. This leaves the last checked item selected. For example,
        ' checked values 3 and 7 build "3, 7, ".
        For i As Integer = 0 To Me.lstEQUIPAMENTOS.Items.Count - 1
            If Me.lstEQUIPAMENTOS.GetItemChecked(i) Then
                Me.lstEQUIPAMENTOS.SelectedIndex = i
                sb.Append(Me.lstEQUIPAMENTOS.SelectedValue).Append(", ")
            End If
        Next

        ' Drops the trailing ", ", so "3, 7, " becomes "3, 7". When nothing is checked the builder
        ' is empty, the guard skips the removal, and an empty string is passed.
        If sb.Length <> 0 Then sb.Remove(sb.Length - 2, 2)

        Filtro1 = 0
        Filtro2 = 0
        Filtro3 = 0
        Filtro4 = 0
        Filtro5 = 0

        ' A filter whose label is blank keeps 0. For a filter with a label, its SelectedValue must
        ' parse as an Integer. btnGERAR uses the same rule.
        If Me.lblFILTRO1.Text <> "" Then Filtro1 = Integer.Parse(Me.cboFILTRO1.SelectedValue.ToString())
        If Me.lblFILTRO2.Text <> "" Then Filtro2 = Integer.Parse(Me.cboFILTRO2.SelectedValue.ToString())
        If Me.lblFILTRO3.Text <> "" Then Filtro3 = Integer.Parse(Me.cboFILTRO3.SelectedValue.ToString())
        If Me.lblFILTRO4.Text <> "" Then Filtro4 = Integer.Parse(Me.cboFILTRO4.SelectedValue.ToString())
        If Me.lblFILTRO5.Text <> "" Then Filtro5 = Integer.Parse(Me.cboFILTRO5.SelectedValue.ToString())

        If optLISTAGEM.Checked = True Then


            ' The listing query always passes False as the last argument. The presence query below
            ' passes the "include blank days" checkbox instead.
            LinhasEvento = objAcademia.DtAcessosPessoal(CDate(Me.mskDATA_INI.Text), _
                                                        CDate(Me.mskDATA_FIM.Text), _
                                                        PessoaId, _
                                                        Me.mskHORA_INI.Text, _
                                                        Me.mskHORA_FIM.Text, _
                                                        Me.cboTIPO.SelectedIndex, _
                                                        Me.cboSENTIDO.SelectedIndex, _
                                                        sb.ToString(), _
                                                        True, _
                                                        CInt(Me.cboEMPRESA.SelectedValue), _
                                                        CInt(Me.cboCLASSIF.SelectedValue), _
                                                        Filtro1, Filtro2, Filtro3, Filtro4, Filtro5, CInt(Me.cboFUNCAO.SelectedValue), Me.chkPRIMEIRO_ULTIMO.Checked, CByte(Me.cboPERIFERICO.SelectedValue), False)

            ' Each branch loads its own template. The data and variables registered below must
            ' match the names those templates use.
            objREPORT.Load(My.Resources.rel_acessos_pessoa_listagem)
        Else
            LinhasEvento = objAcademia.DtAcessosPessoalRelPresenca(CDate(Me.mskDATA_INI.Text), _
                                                            CDate(Me.mskDATA_FIM.Text), _
                                                            PessoaId, _
                                                            Me.mskHORA_INI.Text, _
                                                            Me.mskHORA_FIM.Text, _
                                                            Me.cboTIPO.SelectedIndex, _
                                                            Me.cboSENTIDO.SelectedIndex, _
                                                            sb.ToString(), _
                                                            True, _
                                                            CInt(Me.cboEMPRESA.SelectedValue), _
                                                            CInt(Me.cboCLASSIF.SelectedValue), _
                                                            Filtro1, Filtro2, Filtro3, Filtro4, Filtro5, CInt(Me.cboFUNCAO.SelectedValue), Me.chkPRIMEIRO_ULTIMO.Checked, CByte(Me.cboPERIFERICO.SelectedValue), Me.chkINCLUIR_DIAS_EM_BRANCO.Checked)

            objREPORT.Load(My.Resources.rel_acessos_pessoa_presencas)

        End If

        With objREPORT
            ' Registers the result table. Synchronize then builds dictionary data sources from it,
            ' and the first source is named and aliased "datatable" so the template's bindings
            ' resolve.
            .RegData("datatable", LinhasEvento.DT)
            .Dictionary.Synchronize()
            .Dictionary.DataSources(0).Name = "datatable"
            .Dictionary.DataSources(0).Alias = "datatable"
            .Dictionary.Variables("subtitulo").Value = sbSUBTITULO.ToString()
            ' Supplies the caption for the provisional-number field from configuration, defaulting
            ' to "Nº Provisório", in upper case.
            .Dictionary.Variables("NomeNIdentificador").Value = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório").ToUpper
            ' Passes the logo returned with the data, the app path, and whether the system is
            ' unregistered for the shared report setup.
            modPUBLICO.ConfiguraRelatorio(objREPORT, LinhasEvento.Logo, DLLSessao.CaminhoApp, NomePrograma, Not DLLSessao.EhSistemaRegistrado())
            .Show()
        End With

        ' Runs after the preview has been shown, then re-enables printing.
        MsgTestaSistemaRegistrado()
        Me.btnIMP_OK.Enabled = True
        Cursor.Current = Cursors.Default


    End Sub

    ''' <summary>
    ''' Resets the filter controls to their first entry. The dates, person, and peripheral are left
    ''' as they are.
    ''' </summary>
    Private Sub btnLIMPAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLIMPAR.Click
        Me.cboEMPRESA.SelectedIndex = 0
        Me.cboCLASSIF.SelectedIndex = 0
        Me.mskHORA_INI.Clear()
        Me.mskHORA_FIM.Clear()
        Me.cboSENTIDO.SelectedIndex = 0
        Me.cboTIPO.SelectedIndex = 0
        Me.chkPRIMEIRO_ULTIMO.Checked = False

        ' Unchecks every equipment by reusing the uncheck handler with no sender.
        Call btnDESMARCAR_Click(Nothing, Nothing)

        ' Dynamic filter combos are reset only when their label has text. This is the same
        ' condition used when the filters are read.
        If Me.lblFILTRO1.Text <> "" Then Me.cboFILTRO1.SelectedIndex = 0
        If Me.lblFILTRO2.Text <> "" Then Me.cboFILTRO2.SelectedIndex = 0
        If Me.lblFILTRO3.Text <> "" Then Me.cboFILTRO3.SelectedIndex = 0
        If Me.lblFILTRO4.Text <> "" Then Me.cboFILTRO4.SelectedIndex = 0
        If Me.lblFILTRO5.Text <> "" Then Me.cboFILTRO5.SelectedIndex = 0

        Me.cboFUNCAO.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Selects each item before checking it, then clears the selection with -1 so no item stays
    ''' highlighted, and returns focus to the list.
    ''' </summary>
    Private Sub btnMARCAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMARCAR.Click
        With Me.lstEQUIPAMENTOS
            For intI As Integer = 0 To .Items.Count - 1
                .SelectedIndex = intI
                .SetItemChecked(.SelectedIndex, True)
            Next
            .SelectedIndex = -1
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Mirrors btnMARCAR but unchecks every item. btnLIMPAR also calls it.
    ''' </summary>
    Private Sub btnDESMARCAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDESMARCAR.Click
        With Me.lstEQUIPAMENTOS
            For intI As Integer = 0 To .Items.Count - 1
                .SelectedIndex = intI
                .SetItemChecked(.SelectedIndex, False)
            Next
            .SelectedIndex = -1
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Refreshes the layout example and fills in the path saved by the last successful export
    ''' start. The generate button is enabled only when the system is registered.
    ''' </summary>
    Private Sub btnEXPORTAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEXPORTAR.Click
        Call AtualizaExemploLayout()
        Me.txtARQUIVO.Text = DLLSessao.LerConfig("ArquivoAcessoPessoal")
        Me.pnlARQUIVO.Visible = True
        MsgTestaSistemaRegistrado()
        Me.btnGERAR.Enabled = DLLSessao.EhSistemaRegistrado()
    End Sub

    Private Sub btnARQ_CANCELAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnARQ_CANCELAR.Click
        Me.pnlARQUIVO.Visible = False
    End Sub

    ''' <summary>
    ''' The dialog starts from the current path. The text box changes only when the user confirms
    ''' with OK, and the dialog is disposed either way.
    ''' </summary>
    Private Sub btnABRIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnABRIR.Click
        Dim sfdARQUIVO As New SaveFileDialog
        With sfdARQUIVO
            .FileName = Me.txtARQUIVO.Text
            .Filter = "Arquivos Texto (*.txt)|*.txt|Todos os arquivos (*.*)|*.*"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtARQUIVO.Text = .FileName
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' PessoaId is an Integer with default 0, so it stays 0 unless a single person is exported.
    ''' </summary>
    Private Sub btnGERAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGERAR.Click
        Dim PessoaId As Integer
        Dim caminho As String = ""

        Dim Filtro1, Filtro2, Filtro3, Filtro4, Filtro5 As Integer

        If Me.txtARQUIVO.Text.Length <> 0 Then
            ' The folder is the text before the last backslash. For example, "C:\exp\a.txt" gives
            ' "C:\exp". With no backslash, or one only at position 0, caminho stays empty and the
            ' path is rejected below.
            If Me.txtARQUIVO.Text.LastIndexOf("\") > 0 Then
                caminho = Me.txtARQUIVO.Text.Substring(0, Me.txtARQUIVO.Text.LastIndexOf("\"))
            End If
        End If

        If Me.txtARQUIVO.Left = 0 OrElse caminho.Length = 0 OrElse Not Directory.Exists(caminho) Then
            MsgBox("Preencha o caminho e nome do arquivo corretamente", MsgBoxStyle.Exclamation)
        Else
            ' Exporting one person requires a selected name. SelectedIndex -1 means none is
            ' chosen.
            If Me.chkARQ_PESSOA.Checked = True AndAlso Me.cboNOME.SelectedIndex = -1 Then
                MsgBox("Selecione uma pessoa corretamente corretamente", MsgBoxStyle.Exclamation)
            Else
                Cursor.Current = Cursors.WaitCursor
                Me.btnGERAR.Enabled = False
                ' The path is saved before writing, so the next btnEXPORTAR pre-fills it even if
                ' the export then fails.
                DLLSessao.SalvarConfig("ArquivoAcessoPessoal", Me.txtARQUIVO.Text)
                Dim objRel As New Galnelia.Academia.Relatorios(DLLSessao)
                Dim arquivo As StreamWriter
                Dim sbEQUIPAMENTOS As New StringBuilder

                Try
                    ' The True argument opens the file in append mode. Repeated exports to the
                    ' same file add to its end instead of replacing it.
                    arquivo = New StreamWriter(Me.txtARQUIVO.Text, True)
                Catch ex As Exception
                    ' When the file cannot be opened, the cursor and button are restored here
                    ' before leaving, because the Finally block below is not reached.
                    MsgBox("Houve um erro ao criar o arquivo no caminho indicado" & vbCrLf & Me.txtARQUIVO.Text, MsgBoxStyle.Critical)
                    Cursor.Current = Cursors.Default
                    Me.btnGERAR.Enabled = True
                    Exit Sub
                End Try

                Try
                ' Builds the equipment list the same way as printing: select each checked item to
                ' read its value, then trim the trailing ", ".
                For i As Integer = 0 To Me.lstEQUIPAMENTOS.Items.Count - 1
                    If Me.lstEQUIPAMENTOS.GetItemChecked(i) Then
                        Me.lstEQUIPAMENTOS.SelectedIndex = i
                        sbEQUIPAMENTOS.Append(Me.lstEQUIPAMENTOS.SelectedValue).Append(", ")
                    End If
                Next

                If sbEQUIPAMENTOS.Length <> 0 Then sbEQUIPAMENTOS.Remove(sbEQUIPAMENTOS.Length - 2, 2)

                If Me.chkARQ_PESSOA.Checked = True Then
                    PessoaId = CInt(Me.cboNOME.SelectedValue)
                End If

                Filtro1 = 0
                Filtro2 = 0
                Filtro3 = 0
                Filtro4 = 0
                Filtro5 = 0

                If Me.lblFILTRO1.Text <> "" Then Filtro1 = Integer.Parse(Me.cboFILTRO1.SelectedValue.ToString())
                If Me.lblFILTRO2.Text <> "" Then Filtro2 = Integer.Parse(Me.cboFILTRO2.SelectedValue.ToString())
                If Me.lblFILTRO3.Text <> "" Then Filtro3 = Integer.Parse(Me.cboFILTRO3.SelectedValue.ToString())
                If Me.lblFILTRO4.Text <> "" Then Filtro4 = Integer.Parse(Me.cboFILTRO4.SelectedValue.ToString())
                If Me.lblFILTRO5.Text <> "" Then Filtro5 = Integer.Parse(Me.cboFILTRO5.SelectedValue.ToString())

                ' The whole export text returned for these filters is written in one WriteLine.
                ' Unlike printing, this call also passes the denied-access checkbox and has no
                ' listing or presence variant.
                arquivo.WriteLine(objRel.ArquivoExportacaoAcessosPessoal(CDate(Me.mskDATA_INI.Text), CDate(Me.mskDATA_FIM.Text), PessoaId, Me.mskHORA_INI.Text, Me.mskHORA_FIM.Text, Me.cboTIPO.SelectedIndex, Me.cboSENTIDO.SelectedIndex, sbEQUIPAMENTOS.ToString(), CInt(Me.cboEMPRESA.SelectedValue), CInt(Me.cboCLASSIF.SelectedValue), Filtro1, Filtro2, Filtro3, Filtro4, Filtro5, CInt(Me.cboFUNCAO.SelectedValue), Me.chkPRIMEIRO_ULTIMO.Checked, Me.chkNEGADOS.Checked, CByte(Me.cboPERIFERICO.SelectedValue)))
                Finally
                ' Closes the writer and restores the UI even when building the export throws.
                arquivo.Close()
                arquivo.Dispose()
                Cursor.Current = Cursors.Default
                Me.btnGERAR.Enabled = True
                End Try
                ' Shown only when no exception escaped the Try block.
                MsgBox("Arquivo gerado com êxito", MsgBoxStyle.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The layout example is refreshed after the modal dialog closes, so it reflects any layout
    ''' changes made there.
    ''' </summary>
    Private Sub btnCONFIG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONFIG.Click
        frmCONFIG_LAYOUT.ShowDialog()
        Call AtualizaExemploLayout()
    End Sub

    Private Sub mskDATA_INI_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskDATA_INI.TextChanged
        ' An invalid start date disables the data controls through AtivarDados(False). A valid
        ' date does not re-enable them here.
        If Not IsDate(Me.mskDATA_INI.Text) Then
            AtivarDados(False)
        End If
    End Sub

    Private Sub mskDATA_FIM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskDATA_FIM.TextChanged
        If Not IsDate(Me.mskDATA_FIM.Text) Then
            AtivarDados(False)
        End If
    End Sub

    Private Sub lnkCONSULTAR_IMAGENS_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCONSULTAR_IMAGENS.LinkClicked
        ' The image report needs a single selected person, so the link does nothing without one.
        If Me.cboNOME.SelectedIndex = -1 Then
            Exit Sub
        End If

        ' The form is opened first, then receives the current dates, person, and hour range as its
        ' filters.
        modPRINCIPAL.Abre_Form(frmREL_IMAGENS)
        frmREL_IMAGENS.InformaFiltros(Me.mskDATA_INI.Text, Me.mskDATA_FIM.Text, Me.cboNOME.Text, Me.cboNOME.SelectedValue, Me.mskHORA_INI.Text, Me.mskHORA_FIM.Text)
    End Sub

    Private Sub optREL_PRESENCA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optREL_PRESENCA.CheckedChanged
        ' "Include blank days" applies only to the presence report. Leaving that option also
        ' unchecks the box, so no hidden checked state remains.
        If Me.optREL_PRESENCA.Checked Then
            Me.chkINCLUIR_DIAS_EM_BRANCO.Enabled = True
        Else
            Me.chkINCLUIR_DIAS_EM_BRANCO.Enabled = False
            Me.chkINCLUIR_DIAS_EM_BRANCO.Checked = False
        End If
    End Sub

End Class
