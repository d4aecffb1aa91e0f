' Checks the person form before saving. Consiste_Dados runs a fixed sequence of checks over dates,
' times, status, lookup combos, access levels, processes, billing, the consumption password and
' class limits. At the first failure it warns the user, focuses or reveals the offending control
' and returns False. For company, classification, marital status and the five filter combos, typed
' text that matches no list item is inserted as a new record through the matching Empresas,
' Classificacoes, EstadosCivis or FiltroN object when RestricoesCadastros permits it, and
' Enche_combos then reloads the lists. These inserts happen during validation, so a later failing
' check still leaves them saved.
Imports Galnelia.Comum
Imports Galnelia.Academia

Partial Public Class frmPESSOA_DADOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when every check below passes. The checks run in the order written, so an
    ''' earlier failure hides any later one from the user. The method has side effects even on
    ''' success: it can insert lookup records, reload the combos, clear unrecognised optional combo
    ''' text and uncheck chkUSAR_ENDERECO_COBRANCA.
    ''' </summary>
    Private Function Consiste_Dados() As Boolean
        ' One instance serves every permission check below. By how its result is used,
        ' VerificaRestricaoCadastro returning True means the user may not include that kind of
        ' record.
        Dim objRestricoesCadastros As New RestricoesCadastros(DLLSessao)

        'VERIFICA SE O PERIODO FOI PREENCHIDO CORRETAMENTE( SE HOUVER )
        If mskDATA_INI.Text <> "__/__/____" Or mskDATA_FIM.Text <> "__/__/____" Then
            ' The pair is validated as soon as either mask differs from the empty mask. For
            ' example, if only the start date is typed, the end mask stays "__/__/____", IsDate
            ' fails on it, and focus goes to the end field.
            If Not IsDate(mskDATA_INI.Text) Then
                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha a data corretamente", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mskDATA_INI.Focus()
                Return False
            ElseIf Not IsDate(mskDATA_FIM.Text) Then
                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha a data corretamente", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mskDATA_FIM.Focus()
                Return False
            ElseIf CDate(mskDATA_INI.Text) > CDate(mskDATA_FIM.Text) Then
                MessageBox.Show(DLLSessao.TraduzPalavra("A data final deve ser maior que a data inicial", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mskDATA_INI.Focus()
                Return False
            End If
        End If

        'VERIFICA SE O PERIODO DE HORÁRIO FOI PREENCHIDO CORRETAMENTE( SE HOUVER )
        If mskHORA_INI.Text <> "__:__" Or mskHORA_FIM.Text <> "__:__" Then
            ' This uses the same rule as the dates: filling either time mask forces both to be
            ' valid times.
            If Not IsDate(mskHORA_INI.Text) Then
                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha a hora corretamente", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mskHORA_INI.Focus()
                Return False
            ElseIf Not IsDate(mskHORA_FIM.Text) Then
                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha a hora corretamente", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mskHORA_FIM.Focus()
                Return False
            ElseIf IsDate(mskDATA_INI.Text) And IsDate(mskDATA_FIM.Text) Then
                If CDate(mskDATA_INI.Text) = CDate(mskDATA_FIM.Text) And (CDate(mskHORA_INI.Text) > CDate(mskHORA_FIM.Text)) Then
                    MessageBox.Show(DLLSessao.TraduzPalavra("A hora final deve ser maior que a hora inicial", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    mskHORA_FIM.Focus()
                    Return False
                End If
            End If
        End If

        'VERIFICA SE O ESTADO FOI PREENCHIDO CORRETAMENTE
        If cboESTADO.FindStringExact(cboESTADO.Text) = -1 Then
            MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o estado corretamente", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboESTADO.Focus()
            Return False
        End If

        'CASO A PESSOA ESTEJA SEM HORÁRIO, DEVE EXISTIR TURMA
        If cboHORARIO.Enabled = True And cboHORARIO.SelectedIndex = 1 Then

            ' Index 1 of cboHORARIO is the option named in the message below. That choice is only
            ' accepted while dtTURMAS holds at least one class row, and on failure the class panel
            ' is shown so one can be added.
            If dtTURMAS.Rows.Count = 0 Then
                MsgBox(DLLSessao.TraduzPalavra("Para usar o horário", False, False) & " '" & DLLSessao.TraduzPalavra("Somente horários configurados em Turmas", False, False) & "' " & DLLSessao.TraduzPalavra("você deve incluir uma turma para a pessoa", False, False), MsgBoxStyle.Exclamation)
                pnlTURMA.Visible = True
                Return False
            End If

        End If

        'VERIFICA SE A EMPRESA FOI PREENCHIDO CORRETAMENTE, CASO NÃO ESTEJA MANDA INCLUIR CASO O USUARIO TENHA PERMISSÃO
        If cboEMPRESA.FindStringExact(cboEMPRESA.Text) = -1 Then

            ' An empty company is always rejected. The additional-data area is opened by calling
            ' the link handler directly, before focus is set.
            If cboEMPRESA.Text = "" Then

                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha a empresa corretamente", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

                lnkADICIONAIS_LinkClicked(Nothing, Nothing)

                cboEMPRESA.Focus()
                Return False

            Else

                ' Non-empty unknown text becomes a new company with only Nome filled in.
                Dim objEmpresa As New Empresas(DLLSessao, False, False)
                Dim stuEmpresa As New Empresas.stuEMPRESA

                With stuEmpresa
                    .Nome = cboEMPRESA.Text
                End With

                ' OrElse means IncluirEmpresa is never called when the restriction check returns
                ' True. Both a denied permission and a non-Ok insert result end in the same
                ' warning.
                If objRestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Empresas, RestricoesCadastros.TiposAcao.Incluir) OrElse objEmpresa.IncluirEmpresa(stuEmpresa) <> Empresas.ResultadoGravacaoEmpresa.Ok Then

                    MessageBox.Show(DLLSessao.TraduzPalavra("Preencha a empresa corretamente", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    lnkADICIONAIS_LinkClicked(Nothing, Nothing)

                    cboEMPRESA.Focus()

                    Return False

                Else

                    ' This reloads the combos so the newly inserted company becomes a list item.
                    Enche_combos()

                End If

            End If


        End If

        'VERIFICA SE A CLASSIFICAÇÃO FOI PREENCHIDO CORRETAMENTE, CASO NÃO ESTEJA MANDA INCLUIR CASO O USUÁRIO TENHA PERMISSÃO
        If cboCLASSIF.FindStringExact(cboCLASSIF.Text) = -1 Then

            ' This follows the company pattern, except that nothing is opened besides focusing the
            ' combo.
            If cboCLASSIF.Text = "" Then

                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha a classificação corretamente", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                cboCLASSIF.Focus()

                Return False

            Else

                ' Unknown classification text is inserted with only Descricao set, under the same
                ' permission-then-insert rule used for companies.
                Dim objClassificacao As New Classificacoes(DLLSessao)
                Dim stuClassif As New Classificacoes.stuCLASSIF

                With stuClassif
                    .Descricao = cboCLASSIF.Text
                End With

                If objRestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Classificacoes, RestricoesCadastros.TiposAcao.Incluir) OrElse objClassificacao.IncluirClassificacao(stuClassif) <> Classificacoes.ResultadoGravacaoClassif.Ok Then

                    MessageBox.Show(DLLSessao.TraduzPalavra("Preencha a classificação corretamente", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    cboCLASSIF.Focus()

                    Return False

                Else

                    Enche_combos()

                End If

            End If


        End If

        'VERIFICA SE O ESTADO CIVIL FOI PREENCHIDO CORRETAMENTE, CASO NÃO ESTEJA MANDA INCLUIR CASO O USUÁRIO TENHA PERMISSÃO
        If cboESTADO_CIVIL.Text.Length > 0 AndAlso cboESTADO_CIVIL.FindStringExact(cboESTADO_CIVIL.Text) = -1 Then

            ' Marital status is optional: the outer condition skips an empty combo. Here,
            ' permission decides between trying an insert and failing with a warning.
            If objRestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.EstadosCivis, RestricoesCadastros.TiposAcao.Incluir) = False Then

                Dim objEstadoCivil As New EstadosCivis(DLLSessao)
                Dim stuEstadoCivil As New EstadosCivis.stuESTADOCIVIL

                With stuEstadoCivil
                    .Descricao = cboESTADO_CIVIL.Text
                End With

                'VERIFICA SE EXISTE ALGUM ESTADO CIVIL COM ESSA DESCRICAO, CASO NÃO EXISTA GRAVA UM NOVO
                If objEstadoCivil.IncluirEstadoCivil(stuEstadoCivil) = EstadosCivis.ResultadoGravacaoEstCivil.Ok Then
                    ' The combos are reloaded so the new marital status appears in the list.
                    Enche_combos()
                Else
                    ' A rejected insert does not fail validation. The typed text is cleared, so
                    ' the person is saved without a marital status and the remaining checks
                    ' continue.
                    cboESTADO_CIVIL.Text = ""
                End If

            Else

                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o estado civil corretamente", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                pnlADICIONAIS.Visible = True
                cboESTADO_CIVIL.Focus()
                Return False

            End If


        End If

        'VERIFICA SE O FILTRO 1 FOI PREENCHIDO CORRETAMENTE, CASO NÃO ESTEJA MANDA INCLUIR CASO O USUÁRIO TENHA PERMISSÃO

        If lblFILTRO1.Text <> "" Then

            ' Filter 1 is checked only when lblFILTRO1 has a caption. An empty combo is accepted,
            ' and unknown text follows the marital-status pattern.
            If cboFILTRO1.Text.Length > 0 AndAlso cboFILTRO1.FindStringExact(cboFILTRO1.Text) = -1 Then

                If objRestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro1, RestricoesCadastros.TiposAcao.Incluir) = False Then

                    Dim objFiltro As New Filtro1(DLLSessao)
                    Dim stuFiltro As New Filtro1.stuFILTRO1

                    With stuFiltro
                        .Descricao = cboFILTRO1.Text
                    End With

                    'VERIFICA SE EXISTE ALGUM FILTRO 1 COM ESSA DESCRICAO, CASO NÃO EXISTA GRAVA UM NOVO
                    If objFiltro.IncluirFiltro1(stuFiltro) = Filtro1.ResultadoGravacaoFiltro1.Ok Then
                        ' The combos are reloaded after a successful insert so the new filter
                        ' value becomes selectable.
                        Enche_combos()
                    Else
                        ' A non-Ok insert clears the text instead of failing, and validation goes
                        ' on.
                        cboFILTRO1.Text = ""
                    End If

                Else

                    ' The message embeds the label caption between two translated fragments. For
                    ' example, a caption "Curso" yields the translated "Preencha o", then "Curso",
                    ' then the translated "corretamente".
                    MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o", False, False) & " " & lblFILTRO1.Text & " " & DLLSessao.TraduzPalavra("corretamente", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    pnlADICIONAIS.Visible = True
                    cboFILTRO1.Focus()
                    Return False

                End If


            End If

        End If


        'VERIFICA SE O FILTRO 2 FOI PREENCHIDO CORRETAMENTE, CASO NÃO ESTEJA MANDA INCLUIR CASO O USUÁRIO TENHA PERMISSÃO

        If lblFILTRO2.Text <> "" Then

            ' Filter 2 uses the same rules as filter 1, keyed to lblFILTRO2 and the Filtro2
            ' permission and classes.
            If cboFILTRO2.Text.Length > 0 AndAlso cboFILTRO2.FindStringExact(cboFILTRO2.Text) = -1 Then

                If objRestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro2, RestricoesCadastros.TiposAcao.Incluir) = False Then

                    Dim objFiltro As New Filtro2(DLLSessao)
                    Dim stuFiltro As New Filtro2.stuFILTRO2

                    With stuFiltro
                        .Descricao = cboFILTRO2.Text
                    End With

                    'VERIFICA SE EXISTE ALGUM FILTRO 2 COM ESSA DESCRICAO, CASO NÃO EXISTA GRAVA UM NOVO
                    If objFiltro.IncluirFiltro2(stuFiltro) = Filtro2.ResultadoGravacaoFiltro2.Ok Then
                        Enche_combos()
                    Else
                        ' A failed insert clears the text without failing validation.
                        cboFILTRO2.Text = ""
                    End If

                Else

                    ' The user is denied inclusion here, so the unknown filter 2 text is rejected
                    ' and the additional-data panel is shown.
                    MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o", False, False) & " " & lblFILTRO2.Text & " " & DLLSessao.TraduzPalavra("corretamente", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    pnlADICIONAIS.Visible = True
                    cboFILTRO2.Focus()
                    Return False

                End If

            End If

        End If

        'VERIFICA SE O FILTRO 3 FOI PREENCHIDO CORRETAMENTE, CASO NÃO ESTEJA MANDA INCLUIR CASO O USUÁRIO TENHA PERMISSÃO

        If lblFILTRO3.Text <> "" Then

            ' Filter 3 uses the same rules as filter 1, keyed to lblFILTRO3 and the Filtro3
            ' permission and classes.
            If cboFILTRO3.Text.Length > 0 AndAlso cboFILTRO3.FindStringExact(cboFILTRO3.Text) = -1 Then

                If objRestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro3, RestricoesCadastros.TiposAcao.Incluir) = False Then

                    Dim objFiltro As New Filtro3(DLLSessao)
                    Dim stuFiltro As New Filtro3.stuFILTRO3

                    With stuFiltro
                        .Descricao = cboFILTRO3.Text
                    End With

                    'VERIFICA SE EXISTE ALGUM FILTRO 3 COM ESSA DESCRICAO, CASO NÃO EXISTA GRAVA UM NOVO
                    If objFiltro.IncluirFiltro3(stuFiltro) = Filtro3.ResultadoGravacaoFiltro3.Ok Then
                        Enche_combos()
                    Else
                        ' A failed insert clears the text without failing validation.
                        cboFILTRO3.Text = ""
                    End If

                Else

                    ' The user is denied inclusion here, so the warning names the filter by its
                    ' label caption.
                    MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o", False, False) & " " & lblFILTRO3.Text & " " & DLLSessao.TraduzPalavra("corretamente", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    pnlADICIONAIS.Visible = True
                    cboFILTRO3.Focus()
                    Return False

                End If

            End If

        End If


        'VERIFICA SE O FILTRO 4 FOI PREENCHIDO CORRETAMENTE, CASO NÃO ESTEJA MANDA INCLUIR CASO O USUÁRIO TENHA PERMISSÃO

        If lblFILTRO4.Text <> "" Then

            ' Filter 4 uses the same rules as filter 1, keyed to lblFILTRO4 and the Filtro4
            ' permission and classes.
            If cboFILTRO4.Text.Length > 0 AndAlso cboFILTRO4.FindStringExact(cboFILTRO4.Text) = -1 Then

                If objRestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro4, RestricoesCadastros.TiposAcao.Incluir) = False Then

                    Dim objFiltro As New Filtro4(DLLSessao)
                    Dim stuFiltro As New Filtro4.stuFILTRO4

                    With stuFiltro
                        .Descricao = cboFILTRO4.Text
                    End With

                    'VERIFICA SE EXISTE ALGUM FILTRO 4 COM ESSA DESCRICAO, CASO NÃO EXISTA GRAVA UM NOVO
                    If objFiltro.IncluirFiltro4(stuFiltro) = Filtro4.ResultadoGravacaoFiltro4.Ok Then
                        Enche_combos()
                    Else
                        ' A failed insert clears the text without failing validation.
                        cboFILTRO4.Text = ""
                    End If

                Else

                    ' The user is denied inclusion here, so validation stops and the
                    ' additional-data panel is shown.
                    MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o", False, False) & " " & lblFILTRO4.Text & " " & DLLSessao.TraduzPalavra("corretamente", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    pnlADICIONAIS.Visible = True
                    cboFILTRO4.Focus()
                    Return False

                End If


            End If


        End If

        'VERIFICA SE O FILTRO 5 FOI PREENCHIDO CORRETAMENTE, CASO NÃO ESTEJA MANDA INCLUIR CASO O USUÁRIO TENHA PERMISSÃO


        If lblFILTRO5.Text <> "" Then

            ' Filter 5 uses the same rules as filter 1, keyed to lblFILTRO5 and the Filtro5
            ' permission and classes.
            If cboFILTRO5.Text.Length > 0 AndAlso cboFILTRO5.FindStringExact(cboFILTRO5.Text) = -1 Then

                If objRestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Filtro5, RestricoesCadastros.TiposAcao.Incluir) = False Then

                    Dim objFiltro As New Filtro5(DLLSessao)
                    Dim stuFiltro As New Filtro5.stuFILTRO5

                    With stuFiltro
                        .Descricao = cboFILTRO5.Text
                    End With

                    'VERIFICA SE EXISTE ALGUM FILTRO 5 COM ESSA DESCRICAO, CASO NÃO EXISTA GRAVA UM NOVO
                    If objFiltro.IncluirFiltro5(stuFiltro) = Filtro5.ResultadoGravacaoFiltro5.Ok Then
                        Enche_combos()
                    Else
                        ' A failed insert clears the text without failing validation.
                        cboFILTRO5.Text = ""
                    End If

                Else

                    ' The user is denied inclusion here, so validation stops on filter 5.
                    MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o", False, False) & " " & lblFILTRO5.Text & " " & DLLSessao.TraduzPalavra("corretamente", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    pnlADICIONAIS.Visible = True
                    cboFILTRO5.Focus()
                    Return False

                End If

            End If

        End If

        'VERIFICA SE NÍVEL FOI PREENCHIDO CORRETAMENTE SE ESTIVER ACESSO NORMAL
        If cboESTADO.SelectedIndex = 0 Then '0 NORMAL - 1 BLOQUEADO

            ' A blocked person skips both this check and the level check. For a normal person, a
            ' schedule not matching a list item is rejected.
            If cboHORARIO.FindStringExact(cboHORARIO.Text) = -1 Then
                MsgBox(DLLSessao.TraduzPalavra("Preencha o horário corretamente", False, False), MsgBoxStyle.Exclamation)
                cboHORARIO.Focus()

                Return False
            End If

            ' The access level is validated only while cboNIVEL is enabled. A disabled level combo
            ' is accepted whatever its text.
            If cboNIVEL.Enabled = True AndAlso cboNIVEL.FindStringExact(cboNIVEL.Text) = -1 Then
                MsgBox(DLLSessao.TraduzPalavra("Preencha o nível de acesso corretamente", False, False), MsgBoxStyle.Exclamation)
                cboNIVEL.Focus()
                Return False
            End If

        End If

        'VERIFICA SE O PROCESSO ESTA CONFIGURADO SE SIM,VERIFICA PROCESSO LIBERADO E NEGADO... DEVE ESTAR PREENCHIDOS CORRETAMENTE
        If lnkPROCESSOS.Visible Then
            ' Process fields are checked only while lnkPROCESSOS is visible. Either field may be
            ' empty, but non-empty text must match a list item, and the process area is opened
            ' through its link handler before focusing.
            If cboPROC_LIBERADO.Text.Length > 0 AndAlso cboPROC_LIBERADO.FindStringExact(cboPROC_LIBERADO.Text) = -1 Then
                MsgBox(DLLSessao.TraduzPalavra("Preencha o processo corretamente", False, False), MsgBoxStyle.Exclamation)
                lnkPROCESSOS_LinkClicked(Nothing, Nothing)
                cboPROC_LIBERADO.Focus()
                Return False
            End If

            ' The denied-process combo gets the same treatment as the allowed one, with the same
            ' message.
            If cboPROC_NEGADO.Text.Length > 0 AndAlso cboPROC_NEGADO.FindStringExact(cboPROC_NEGADO.Text) = -1 Then
                MsgBox(DLLSessao.TraduzPalavra("Preencha o processo corretamente", False, False), MsgBoxStyle.Exclamation)
                lnkPROCESSOS_LinkClicked(Nothing, Nothing)
                cboPROC_NEGADO.Focus()
                Return False
            End If
        End If

        'VERIFICA SE PODE-SE INCLUIR O NÍVEL PRINCIPAL NOS NÍVEIS SECUNDÁRIOS
        If chkOUTROS_NIVEIS.Checked And cboNIVEL.Enabled = True AndAlso cboNIVEL.SelectedItem IsNot Nothing Then

            ' Procura_Item_Datatable returning anything other than -1 means the main level's id is
            ' already among the secondary levels in dtOUTROS_NIVEIS. The SelectedItem guard above
            ' keeps SelectedValue from being read when nothing is selected.
            If Procura_Item_Datatable(dtOUTROS_NIVEIS, "id", cboNIVEL.SelectedValue.ToString) <> -1 Then

                ' The same level cannot be both the main level and an additional one, so the
                ' secondary-levels panel is shown for the user to remove it.
                MsgBox(DLLSessao.TraduzPalavra("Não é possível adicionar o nível", False, False) & " '" & cboNIVEL.Text & "' " & DLLSessao.TraduzPalavra("nos níveis adicionais da pessoa pois ele já é o nível principal dela", False, False), MsgBoxStyle.Exclamation)
                pnlOUTROS_NIVEIS.Visible = True
                Return False

            End If

        End If

        'VERIFICA SE TEM MARCADO A COBRANÇA, CASO TENHA VERIFICA SE TEM UMA CONTA SELECIONADA
        If chkGERAR_AUTO_COBRANCA.Checked And cboCONTA_BOLETO.SelectedIndex = -1 Then

            ' Automatic billing requires a selected account. SelectedIndex -1 means none, even if
            ' text was typed, and both the additional and billing panels are opened before
            ' focusing.
            MsgBox(DLLSessao.TraduzPalavra("Selecione corretamente uma conta", False, False), MsgBoxStyle.Exclamation)
            pnlADICIONAIS.Visible = True
            pnlCOBRANCA.Visible = True
            cboCONTA_BOLETO.Focus()

            Return False

        End If

        'VERIFICA SE TEM MARCADO ENDERECO DE COBRANÇA, CASO TENHA VERIFICA SE REALMENTE TEM
        If chkUSAR_ENDERECO_COBRANCA.Checked = True Then

            ' The flag becomes True if any single billing-address field holds something. The CEP
            ' field counts as filled only when it differs from its empty mask "_____-___".
            Dim ContemEndereco As Boolean = False

            If txtCOBRANCA_BAIRRO.Text.Trim <> "" Then ContemEndereco = True

            If txtCOBRANCA_CEP.Text.Trim <> "_____-___" Then ContemEndereco = True

            If txtCOBRANCA_CIDADE.Text.Trim <> "" Then ContemEndereco = True

            If txtCOBRANCA_ENDERECO.Text.Trim <> "" Then ContemEndereco = True

            If txtCOBRANCA_ESTADO.Text.Trim <> "" Then ContemEndereco = True

            ' An all-empty billing address never fails validation. The option is silently
            ' unchecked, so the saved record does not claim a billing address.
            If Not ContemEndereco Then chkUSAR_ENDERECO_COBRANCA.Checked = False

        End If

        'VERIFICA AS SENHAS SE ESTIVER PREENCHIDO
        If txtREPETIR_SENHA_CONSUMO.Enabled = True Then

            ' The passwords are compared only while the repeat field is enabled. Each panel is
            ' brought to the front before it is shown so the consumption panel ends on top of the
            ' additional-data panel when focus moves to the password.
            If txtREPETIR_SENHA_CONSUMO.Text <> txtSENHA_CONSUMO.Text Then
                MsgBox(DLLSessao.TraduzPalavra("As senhas não conferem", False, False), MsgBoxStyle.Exclamation)
                pnlADICIONAIS.BringToFront()
                pnlADICIONAIS.Visible = True
                pnlCONSUMO.BringToFront()
                pnlCONSUMO.Visible = True
                txtSENHA_CONSUMO.Focus()
                Return False
            End If

        End If

        ' This check runs last, after any lookup inserts, and tests every class in dtTURMAS
        ' against the person xID_PESSOA.
        Dim objTurma As New Turmas(DLLSessao)

        For Each objLinha As DataRow In dtTURMAS.Rows

            ' A False result from VerificaLimiteTurma is reported as the class being full. The
            ' first full class stops validation, so later rows are not tested.
            If objTurma.VerificaLimiteTurma(CInt(objLinha("id")), xID_PESSOA) = False Then

                MsgBox(DLLSessao.TraduzPalavra("O limite de alunos para a turma", False, False) & " '" & objLinha("nome").ToString & "' " & DLLSessao.TraduzPalavra("já foi atingido", False, False), MsgBoxStyle.Exclamation)
                pnlTURMA.Visible = True
                Return False

            End If

        Next

        ' This is reached only when every check passed or was skipped because its condition did
        ' not apply.
        Return True

    End Function

End Class
