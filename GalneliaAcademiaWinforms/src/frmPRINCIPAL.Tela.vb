Imports Galnelia.Comum
Imports Galnelia.Academia

Partial Public Class frmPRINCIPAL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of the five filter items is shown only when it is not restricted for the user and its
    ''' plural name is configured. The parent menu is hidden when it is restricted itself or when
    ''' none of the five qualifies.
    ''' </summary>
    Public Sub ArrumaMenusFiltros()
        Dim existeFiltro As Boolean = False

        Dim Usu As New Usuarios(DLLSessao)
        ' Only this line can make the parent visible; the check at the end can hide it again but
        ' never shows it.
        mnu2FILTROS.Visible = Not Usu.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, mnu2FILTROS.Name)

        ' A restricted filter item is not touched here, so it keeps whatever visibility it already
        ' had, such as the hidden state VerificaMenu gives restricted items.
        If Not Usu.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, mnu3FILTRO1.Name) Then 'Se o menu '3FILTRO1' não estiver restrito
            Dim nomeFiltroPlural As String = DLLSessao.LerConfig("Nome_Filtro1_Plural")

            ' In VB a Nothing string compares equal to "", so a missing setting also hides the
            ' item, the same as the IsNullOrEmpty test used for the fifth filter.
            If nomeFiltroPlural <> "" Then 'Se foi configurado
                mnu3FILTRO1.Text = nomeFiltroPlural
                mnu3FILTRO1.Visible = True
                existeFiltro = True
            Else
                mnu3FILTRO1.Visible = False
            End If
        End If

        If Not Usu.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, mnu3FILTRO2.Name) Then 'Se o menu '3FILTRO2' não estiver restrito
            Dim nomeFiltroPlural As String = DLLSessao.LerConfig("Nome_Filtro2_Plural")

            If nomeFiltroPlural <> "" Then 'Se foi configurado
                mnu3FILTRO2.Text = nomeFiltroPlural
                mnu3FILTRO2.Visible = True
                existeFiltro = True
            Else
                mnu3FILTRO2.Visible = False
            End If
        End If

        If Not Usu.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, mnu3FILTRO3.Name) Then  'Se o menu '3FILTRO3' não estiver restrito
            Dim nomeFiltroPlural As String = DLLSessao.LerConfig("Nome_Filtro3_Plural")

            If nomeFiltroPlural <> "" Then 'Se foi configurado
                mnu3FILTRO3.Text = nomeFiltroPlural
                mnu3FILTRO3.Visible = True
                existeFiltro = True
            Else
                mnu3FILTRO3.Visible = False
            End If
        End If

        If Not Usu.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, mnu3FILTRO4.Name) Then  'Se o menu '3FILTRO4' não estiver restrito
            Dim nomeFiltroPlural As String = DLLSessao.LerConfig("Nome_Filtro4_Plural")

            If nomeFiltroPlural <> "" Then 'Se foi configurado
                mnu3FILTRO4.Text = nomeFiltroPlural
                mnu3FILTRO4.Visible = True
                existeFiltro = True
            Else
                mnu3FILTRO4.Visible = False
            End If
        End If

        If Not Usu.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, mnu3FILTRO5.Name) Then        'Se o menu '3FILTRO5' não estiver restrito
            Dim nomeFiltroPlural As String = DLLSessao.LerConfig("Nome_Filtro5_Plural")

            If Not [String].IsNullOrEmpty(nomeFiltroPlural) Then    'Se foi configurado
                mnu3FILTRO5.Text = nomeFiltroPlural
                mnu3FILTRO5.Visible = True
                existeFiltro = True
            Else
                mnu3FILTRO5.Visible = False
            End If
        End If

        ' existeFiltro is set only by an unrestricted item with a configured name. If all five
        ' items are restricted or unnamed, the parent is hidden even when the user may see it.
        If Not existeFiltro Then
            mnu2FILTROS.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' VerificaMenu can only hide the four shortcut buttons, never show them. Resetting them first
    ''' lets a new user, after cmdTROCA, get back buttons that the previous user's restrictions hid.
    ''' </summary>
    Public Sub VerificaMenus()
        'Apenas para garantir que os botões estarão visíveis (Alguns podem estar escondidos pela função VerificaClassificacoesMenus)
        cmdPESSOAS.Visible = True
        cmdHORARIOS.Visible = True
        cmdCONTAS_RECEBER.Visible = True
        cmdACESSO.Visible = True

        'Verifica os menus
        For Each mnu As ToolStripMenuItem In MenuStrip.Items
            VerificaMenu(mnu)
        Next
    End Sub

    ''' <summary>
    ''' Walks one menu item and all its nested menu items. A restricted item is hidden along with
    ''' the shortcut buttons tied to it; for example, restricting mnu1CADASTRO hides both cmdPESSOAS
    ''' and cmdHORARIOS. An unrestricted item is made visible, except for three menus whose
    ''' visibility VerificaOpcoes decides.
    ''' </summary>
    Private Sub VerificaMenu(menu As ToolStripMenuItem)
        Dim mostraMenu As Boolean
        Dim Usu As New Usuarios(DLLSessao)

        If Usu.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, menu.Name) Then 'Verificar se o menu está restrito para o usuário
            menu.Visible = False

            If menu.Name = "mnu1CADASTRO" Or menu.Name = "mnu2PESSOA" Then
                cmdPESSOAS.Visible = False
            End If

            If menu.Name = "mnu1CADASTRO" Or menu.Name = "mnu2HORARIO" Then
                cmdHORARIOS.Visible = False
            End If

            If menu.Name = "mnu1MOVIMENTACOES" Or menu.Name = "mnu2CONTAS_RECEBER" Then
                cmdCONTAS_RECEBER.Visible = False
            End If

            If menu.Name = "mnu1RELATORIO" Or menu.Name = "mnu2ACESSOS" Or menu.Name = "mnu3ACESSOPESSOAL" Then
                cmdACESSO.Visible = False
            End If
        Else
            ' Children are still visited when their parent is restricted, so they get their own
            ' visibility even though the hidden parent keeps them out of view.
            mostraMenu = True

            Select Case menu.Name
                ' These three menus are never shown here, only hidden when restricted. Their shown
                ' or hidden state comes from configuration in VerificaOpcoes, which this method
                ' must not override.
                Case "mnu2VEICULOS", "mnu2TELAS_PESSOAS", "mnu2REL_VEICULOS"
                    mostraMenu = False
            End Select

            If mostraMenu Then
                menu.Visible = True
            End If
        End If

        'Chama recursivamente a rotina para os itens de menu filhos
        For Each subitem As Object In menu.DropDownItems
            If TypeOf subitem Is ToolStripMenuItem Then
                VerificaMenu(DirectCast(subitem, ToolStripMenuItem))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the per-classification person screen items and sets the vehicle menus from
    ''' configuration. Restrictions are applied afterwards by VerificaMenu, which callers run later.
    ''' </summary>
    Public Sub VerificaOpcoes()
        'Remove as telas de pessoa anteriores
        For i As Integer = mnu2TELAS_PESSOAS.DropDownItems.Count - 1 To 0 Step -1
            ' Removing from the last index down keeps each remaining index valid, because RemoveAt
            ' shifts later items back by one.
            mnu2TELAS_PESSOAS.DropDownItems.RemoveAt(i)
        Next

        Dim confTela As New ConfigTelasPessoas(DLLSessao)
        Dim clas As New Classificacoes(DLLSessao)

        'Gera as telas de pessoas
        For Each cfg As ConfigTelasPessoas.stuConfigTela In confTela.RetornaConfigsTelas()
            ' Each item reuses mnu2PESSOA's image and keeps the classification ID in Tag, which
            ' mnuTELA_PESSOA_Click turns back into an integer. Putting the ID in the Name keeps
            ' each generated item distinct.
            Dim mnut As New ToolStripMenuItem(clas.RetornaDescricao(cfg.ClassificacaoID), mnu2PESSOA.Image)
            mnut.Name = "mnuTELA_PESSOA" & cfg.ClassificacaoID.ToString
            mnut.ImageScaling = ToolStripItemImageScaling.None
            mnut.Tag = cfg.ClassificacaoID
            AddHandler mnut.Click, AddressOf mnuTELA_PESSOA_Click
            mnu2TELAS_PESSOAS.DropDownItems.Add(mnut)
        Next

        'Se não existirem telas não mostra o botão
        mnu2TELAS_PESSOAS.Visible = (mnu2TELAS_PESSOAS.DropDownItems.Count > 0)

        'Verificar a configuração - Vínculo com cadastros de veículos
        If DLLSessao.LerConfig("UsarControleVeiculos").Equals("True") Then 'Mostra os botões/menus
            ' Equals is an exact, case-sensitive match, so only the text "True" shows the vehicle
            ' menus; "true" or a missing setting hides them.
            mnu2VEICULOS.Visible = True
            mnu2REL_VEICULOS.Visible = True
        Else 'Oculta os botões/menus
            mnu2VEICULOS.Visible = False
            mnu2REL_VEICULOS.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opens a new frmPESSOA for each click, so several classification screens can be open at once,
    ''' unlike the default-instance forms opened by the other menu handlers.
    ''' </summary>
    Private Sub mnuTELA_PESSOA_Click(sender As Object, e As EventArgs)
        Dim confTela As New ConfigTelasPessoas(DLLSessao)
        Dim conf As ConfigTelasPessoas.stuConfigTela = confTela.RetornaConfigTela(CInt(DirectCast(sender, ToolStripMenuItem).Tag))

        Dim tela As New frmPESSOA
        ' The background is changed only when a colour is set and its ARGB value is not 0. A
        ' stored value of 0 leaves the form's own colour.
        If Not conf.CorFundoTela.IsEmpty And Not conf.CorFundoTela.ToArgb() = 0 Then
            tela.BackColor = conf.CorFundoTela
        End If
        tela.AtivarFiltroClassificacao(conf.ClassificacaoID)
        Abre_Form(tela)
    End Sub

    ''' <summary>
    ''' When an update file path was recorded, its installer is started after the main window
    ''' closes. The quoting keeps paths with spaces intact. When the file is gone, the two saved
    ''' update settings are cleared instead.
    ''' </summary>
    Private Sub frmPRINCIPAL_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If caminho_atualizacao <> "" Then 'Se exitir arquivo de atualização

            If Not System.IO.File.Exists(caminho_atualizacao) Then
                MsgBox(DLLSessao.TraduzPalavra("Não foi possível localizar o arquivo de atualização", False, False), MsgBoxStyle.Critical)
                DLLSessao.SalvarConfig("UltVersaoBaixada", "")
                DLLSessao.SalvarConfig("UltCaminhoVersaoBaixada", "")
            Else
                Process.Start("""" & caminho_atualizacao & """", "/silencioso=1 /caminho=""" & DLLSessao.CaminhoApp & """")
            End If
        End If

        ' Application.Exit ends the whole program, including any other windows still open.
        Application.Exit()
    End Sub

    Private Sub frmPRINCIPAL_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' AndAlso means the backup dialog appears only when PerguntaAoSair returns True. Choosing
        ' Cancel in it keeps the program open.
        If frmP_BACKUP.PerguntaAoSair() AndAlso frmP_BACKUP.ShowDialog() = DialogResult.Cancel Then e.Cancel = True
    End Sub

    Private Sub frmPRINCIPAL_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized

        ' Each customisation file is optional. When a file is absent, the designer's image, icon
        ' or layout stays.
        If System.IO.File.Exists(DLLSessao.CaminhoApp & "jcm.fun") Then
            Me.BackgroundImage = Bitmap.FromFile(DLLSessao.CaminhoApp & "jcm.fun")
        End If

        If System.IO.File.Exists(DLLSessao.CaminhoApp & "jcm.brf") Then
            ' A custom button-bar image replaces the built-in branding, so the logo, its label and
            ' the title are hidden.
            pnlBOTOES.BackgroundImage = Bitmap.FromFile(DLLSessao.CaminhoApp & "jcm.brf")
            Panel1.BackgroundImage = Nothing
            imgLOGO.Visible = False
            Label2.Visible = False
            ApplicationTitle.Visible = False

        End If

        If System.IO.File.Exists(DLLSessao.CaminhoApp & "jcm.icn") Then
            Me.Icon = New Icon(DLLSessao.CaminhoApp & "jcm.icn")
        End If

        If System.IO.File.Exists(DLLSessao.CaminhoApp & "jcm.fbt") Then 'Coloca o Backgroud dos botões
            ' The file is loaded once per button, so each button gets its own Bitmap object.
            cmdPESSOAS.BackgroundImage = Bitmap.FromFile(DLLSessao.CaminhoApp & "jcm.fbt")
            cmdHORARIOS.BackgroundImage = Bitmap.FromFile(DLLSessao.CaminhoApp & "jcm.fbt")
            cmdCONTAS_RECEBER.BackgroundImage = Bitmap.FromFile(DLLSessao.CaminhoApp & "jcm.fbt")
            cmdACESSO.BackgroundImage = Bitmap.FromFile(DLLSessao.CaminhoApp & "jcm.fbt")
            cmdTROCA.BackgroundImage = Bitmap.FromFile(DLLSessao.CaminhoApp & "jcm.fbt")
            cmdFECHAR.BackgroundImage = Bitmap.FromFile(DLLSessao.CaminhoApp & "jcm.fbt")
            personalizado = True
        End If

        'Adicionar o nome dos campos nos menu Tela de pessoas
        DLLSessao.TraduzTela(Me, Nothing, False, False)

        mnu2REL_NUMEROS_PROVISORIOS.Text = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Números Provisórios")

        ' Only the default title is built from translated words; any other title is shown
        ' unchanged.
        If DLLSessao.TituloAplicacao = "Academia.Net" Then
            Me.Text = DLLSessao.TraduzPalavra("Galnelia", False, False) & " " & DLLSessao.TraduzPalavra(DLLSessao.TituloAplicacao, False, False)
        Else
            Me.Text = DLLSessao.TituloAplicacao
        End If
        ' Advertisement refresh runs on a worker thread so loading does not wait for network
        ' access.
        Dim t As New Threading.Thread(AddressOf AtualizaPropagandas)
        t.Start()

    End Sub

    ''' <summary>
    ''' Runs off the UI thread. exec_propaganda makes a second call return while one is running. A
    ''' refresh happens only after at least 6 hours; if the last one was at 08:00, a call at 13:59
    ''' skips and one at 14:00 runs.
    ''' </summary>
    Public Sub AtualizaPropagandas()
        If DLLSessao Is Nothing Then
            Exit Sub
        End If
        If exec_propaganda Then
            Exit Sub
        End If
        exec_propaganda = True

        Dim agora As Date = Now
        Dim tempo As TimeSpan = agora.Subtract(data_ultima_propaganda)

        If tempo.TotalHours >= 6 Then
            Dim so As New ServicosOnline(DLLSessao)
            so.VerificaPropaganda()
            ArrumaPropagandaPrincipal()

            Dim frp = RetornaFormAberto("frmPESSOA")
            If Not frp Is Nothing Then
                Dim p As frmPESSOA = CType(frp, frmPESSOA)
                ' Invoke runs the update on the thread that owns the open form and waits for it to
                ' finish, because controls must not be changed from the worker thread.
                p.Invoke(Sub()
                             p.AplicaPropaganda()
                         End Sub)
            End If

            Dim fcr = RetornaFormAberto("frmCONTAS_RECEBER")
            If Not fcr Is Nothing Then
                Dim cr As frmCONTAS_RECEBER = CType(fcr, frmCONTAS_RECEBER)
                cr.Invoke(Sub()
                              cr.ArrumaPropagandaContasReceber()
                          End Sub)
            End If
            ' The timestamp moves only when a refresh ran, so skipped calls do not push back the
            ' next refresh.
            data_ultima_propaganda = Now
        End If

        exec_propaganda = False
    End Sub

    ''' <summary>
    ''' Fills the main window's advertisement box from DLLSessao.dtPropagandas. It may run on a
    ''' worker thread, so every control change goes through Invoke.
    ''' </summary>
    Public Sub ArrumaPropagandaPrincipal()
        Dim id As Integer
        Dim pasta_imagem As String
        Dim wc As New System.Net.WebClient
        Dim dr As DataRow

        If DLLSessao Is Nothing Then
            Exit Sub
        End If

        ' Procura_Item_Datatable gives the row index of the first matching ad, or -1 when there is
        ' none.
        id = Procura_Item_Datatable(DLLSessao.dtPropagandas, "tela", Propagandas.Tela.Principal)

        If id <> -1 Then 'Se existir propaganda
            dr = DLLSessao.dtPropagandas.Rows(id)
            Try
                imgPROPAGANDA.Invoke(Sub()
                                         ' Tag packs the ad id and link with a semicolon, so id 7
                                         ' gives "7;" followed by the link.
                                         imgPROPAGANDA.Tag = CStr(dr("id")) & ";" & dr("link").ToString

                                         ToolTipPrincipal.SetToolTip(imgPROPAGANDA, dr("texto").ToString)
                                         imgPROPAGANDA.Image = Nothing
                                     End Sub)
            Catch ex2 As Exception

            End Try

            ' The downloaded image always goes to the same file in the application folder,
            ' overwriting the previous ad's image.
            pasta_imagem = DLLSessao.CaminhoApp & "sp.itm"

            If dr("imagem").ToString <> "" Then 'Se existir imagem
                Try 'Baixa a imagem
                    ' A failed download or image load is ignored, leaving the box without an image
                    ' but with the tooltip and Tag already set.
                    wc.DownloadFile(dr("imagem").ToString, pasta_imagem)
                    imgPROPAGANDA.Invoke(Sub()
                                             imgPROPAGANDA.Image = AbrirImagem(pasta_imagem)
                                         End Sub)
                Catch ex As Exception
                End Try
            End If

            dr = Nothing
            Try
                imgPROPAGANDA.Invoke(Sub()
                                         ' Stretch mode is used when an ad exists and Zoom when
                                         ' there is none.
                                         imgPROPAGANDA.SizeMode = PictureBoxSizeMode.StretchImage
                                     End Sub)
            Catch ex2 As Exception

            End Try
        Else
            Try
                imgPROPAGANDA.Invoke(Sub()
                                         imgPROPAGANDA.SizeMode = PictureBoxSizeMode.Zoom
                                     End Sub)

            Catch ex2 As Exception

            End Try
        End If
    End Sub

    Private Sub mnu2EMPRESA_Click(sender As System.Object, e As System.EventArgs) Handles mnu2EMPRESA.Click
        ' The handlers from here on pass VB's default form instance, so a second click reaches the
        ' same instance again.
        Abre_Form(frmEMPRESA)
    End Sub

    Private Sub mnu2PESSOA_Click(sender As System.Object, e As System.EventArgs) Handles mnu2PESSOA.Click
        Abre_Form(frmPESSOA)
    End Sub

    Private Sub mnu2CLASSIFICACAO_Click(sender As System.Object, e As System.EventArgs) Handles mnu2CLASSIFICACAO.Click
        Abre_Form(frmCLASSIFICACAO)
    End Sub

    Private Sub mnu2HORARIO_Click(sender As System.Object, e As System.EventArgs) Handles mnu2HORARIO.Click
        Abre_Form(frmHORARIO)
    End Sub

    Private Sub mnu2NIVEL_Click(sender As System.Object, e As System.EventArgs) Handles mnu2NIVEL.Click
        Abre_Form(frmNIVEL)
    End Sub

    Private Sub mnu2ESTADOCIVIL_Click(sender As System.Object, e As System.EventArgs) Handles mnu2ESTADOCIVIL.Click
        Abre_Form(frmESTADOCIVIL)
    End Sub

    Private Sub mnu2LIBERACAO_Click(sender As System.Object, e As System.EventArgs) Handles mnu2LIBERACAO.Click
        Abre_Form(frmLIBERACAOEXTRA)
    End Sub

    Private Sub mnu2AMBIENTE_Click(sender As System.Object, e As System.EventArgs) Handles mnu2AMBIENTE.Click
        Abre_Form(frmAMBIENTE)
    End Sub

    Private Sub mnu3CADUSU_Click(sender As System.Object, e As System.EventArgs) Handles mnu3CADUSU.Click
        Abre_Form(frmUSUARIOS)
    End Sub

    Private Sub mnu3MENUS_Click(sender As System.Object, e As System.EventArgs) Handles mnu3MENUS.Click
        Abre_Form(frmMENUS)
    End Sub

    Private Sub mnu3LOG_Click(sender As System.Object, e As System.EventArgs) Handles mnu3LOG.Click
        Abre_Form(frmLOG)
    End Sub

    Private Sub mnu4CADEQUIP_Click(sender As System.Object, e As System.EventArgs) Handles mnu4CADEQUIP.Click
        Abre_Form(frmEQUIPAMENTOS)
    End Sub

    Private Sub mnu4AGENDA_Click(sender As System.Object, e As System.EventArgs) Handles mnu4AGENDA.Click
        Abre_Form(frmAGENDACOMUNICACAO)
    End Sub

    Private Sub mnu2NUMESP_Click(sender As System.Object, e As System.EventArgs) Handles mnu2NUMESP.Click
        Abre_Form(frmNUMEROSESPECIAIS)
    End Sub

    Private Sub mnu2PERGUNTAS_Click(sender As System.Object, e As System.EventArgs) Handles mnu2PERGUNTAS.Click
        Abre_Form(frmPERGUNTASADICIONAIS)
    End Sub

    Private Sub mnu2TIPOFOTO_Click(sender As System.Object, e As System.EventArgs) Handles mnu2TIPOFOTO.Click
        Abre_Form(frmTIPOSFOTOS)
    End Sub

    Private Sub mnu3ACESSOPESSOAL_Click(sender As System.Object, e As System.EventArgs) Handles mnu3ACESSOPESSOAL.Click
        Abre_Form(frmACESSOPESSOAL)
    End Sub

    Private Sub mnu2ONLINE_Click(sender As System.Object, e As System.EventArgs) Handles mnu2ONLINE.Click

        If Not Testa_Senha(Usuarios.TipoSenha.Comunicacao) Then 'não tem senha, ou acertou
            Exit Sub
        End If
        Try 'garante que chamou o servidor online

            ' Any exception while starting the external agent, such as a missing executable, falls
            ' through to opening frmONLINE in this program.
            Call System.Diagnostics.Process.Start("""" & DLLSessao.CaminhoApp & "AcademiaNet_SOnline_Agente.exe""", "1")

        Catch ex As Exception
            ' Without the Online service's agent beside the program, the communication runs here.
            Abre_Form(frmONLINE)
        End Try

    End Sub

    Private Sub cmdPESSOAS_Click(sender As System.Object, e As System.EventArgs) Handles cmdPESSOAS.Click
        ' The shortcut buttons reuse the menu handlers, which ignore sender and e, so Nothing is
        ' safe to pass.
        mnu2PESSOA_Click(Nothing, Nothing)
    End Sub

    Private Sub cmdHORARIOS_Click(sender As System.Object, e As System.EventArgs) Handles cmdHORARIOS.Click
        mnu2HORARIO_Click(Nothing, Nothing)
    End Sub

    Private Sub cmdCONTAS_RECEBER_Click(sender As System.Object, e As System.EventArgs) Handles cmdCONTAS_RECEBER.Click
        mnu2CONTAS_RECEBER_Click(Nothing, Nothing)
    End Sub

    Private Sub cmdACESSO_Click(sender As System.Object, e As System.EventArgs) Handles cmdACESSO.Click
        mnu3ACESSOPESSOAL_Click(Nothing, Nothing)
    End Sub

    Private Sub cmdTROCA_Click(sender As System.Object, e As System.EventArgs) Handles cmdTROCA.Click

        Dim login As New frmLOGIN
        login.TelaJaAberta = True
        login.ShowDialog()

        'Reconfigura os menus
        VerificaMenus()
        ArrumaMenusFiltros()

        ArrumaOpcoesMiniAcademia()

    End Sub

    Private Sub cmdFECHAR_Click(sender As System.Object, e As System.EventArgs) Handles cmdFECHAR.Click
        Me.Close()
    End Sub

    Private Sub mnu2FERIADOS_Click(sender As System.Object, e As System.EventArgs) Handles mnu2FERIADOS.Click
        Abre_Form(frmFERIADO)
    End Sub

    Private Sub mnu3ACESSODIARIO_Click(sender As System.Object, e As System.EventArgs) Handles mnu3ACESSODIARIO.Click
        Abre_Form(frmACESSODIARIO)
    End Sub

    Private Sub mnu3ACESSOEQUIP_Click(sender As System.Object, e As System.EventArgs) Handles mnu3ACESSOEQUIP.Click
        Abre_Form(frmACESSOEQUIP)
    End Sub

    Private Sub mnu3ESTATISTICAS_Click(sender As System.Object, e As System.EventArgs) Handles mnu3ESTATISTICAS.Click
        Abre_Form(frmESTATISTICAS)
    End Sub

    Private Sub mnu2ENVIARRECEBER_Click(sender As System.Object, e As System.EventArgs) Handles mnu2ENVIARRECEBER.Click
        If Not Testa_Senha(Usuarios.TipoSenha.Comunicacao) Then
            Exit Sub
        End If

        Abre_Form(frmENVIAR_RECEBER)
    End Sub

    Private Sub mnu2ARQUIVO_Click(sender As System.Object, e As System.EventArgs) Handles mnu2ARQUIVO.Click
        Abre_Form(frmRECEBER_ARQUIVO)
    End Sub

    Private Sub mnu2CONFIG_ESPECIAIS_Click(sender As System.Object, e As System.EventArgs) Handles mnu2CONFIG_ESPECIAIS.Click
        If Not Testa_Senha(Usuarios.TipoSenha.Tecnica) Then
            Exit Sub
        End If

        Abre_Form(frmCONFIG_ESPECIAIS)
    End Sub

    Private Sub frmPRINCIPAL_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' Below a width of 1140 pixels the advertisement moves left to align with Label2 and is
        ' brought to front so other controls do not cover it. Otherwise it sits at a fixed x of
        ' 920.
        If Me.Width < 1140 Then
            imgPROPAGANDA.Left = Label2.Left
            imgPROPAGANDA.BringToFront()
        Else
            imgPROPAGANDA.Left = 920
        End If

    End Sub

    ''' <summary>
    ''' The order matters. VerificaOpcoes builds the dynamic and vehicle menus before VerificaMenus
    ''' applies restrictions. ArrumaMenusFiltros must follow VerificaMenus, or unconfigured filter
    ''' items that VerificaMenu shows would stay visible.
    ''' </summary>
    Private Sub frmPRINCIPAL_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Me.SuspendLayout()
        TestaFecharSplash()
        TestaRegistro()
        TestaGerarContas()
        TestaAvisosSistema()
        VerificaOpcoes()
        VerificaMenus()
        ArrumaMenusFiltros()
        ArrumaOpcoesMiniAcademia()

        ' Calls the timer handler once so its work happens at startup instead of waiting for the
        ' first tick.
        tmrMSG_Tick(Nothing, Nothing)
        TestaErroBackup()
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' In mini-academy mode the exercise menus are hidden and VerificaOpcoes runs again, which
    ''' resets the vehicle menus from configuration whatever the restrictions. VerificaMenu on
    ''' mnu2TELAS_PESSOAS also walks the person screen items it has just regenerated.
    ''' </summary>
    Private Sub ArrumaOpcoesMiniAcademia()
        If UsaMiniAcesso Then
            mnu2EXERCICIOS.Visible = False
            mnu2FICHA_AVALIACAO_QUESTOES.Visible = False
            VerificaOpcoes()
            'Aplica de novo as restrições aos menus que VerificaOpcoes mostra
            VerificaMenu(mnu2TELAS_PESSOAS)
            VerificaMenu(mnu2VEICULOS)
            VerificaMenu(mnu2REL_VEICULOS)
        End If
    End Sub

    Private Sub TestaAvisosSistema()
        Dim avi As New AvisosSistema(DLLSessao)
        Dim qtd1 As Integer = 0
        Dim qtd2 As Integer = 0

        ' Notice windows open at the top-left corner, 10 pixels in from each edge. After the
        ' birthday window, topo moves down by that window's height plus 5; for a 200-pixel window
        ' the next starts at 215.
        Dim topo = 10
        Dim esq = 10

        ' aniversariantes
        If avi.VerificaAniversariantes(qtd1, qtd2) Then
            Dim f As New frmAVISO_ANIVERSARIANTES
            f.InformaAniversariantes(qtd1, qtd2)
            Abre_Form(f)
            ' The location is set after Abre_Form, so it overrides wherever Abre_Form placed the
            ' window.
            f.Location = New Point(esq, topo)
            topo = topo + (f.Height + 5)
        End If

        ' parcelas em aberto
        If avi.VerificaContasEmAtraso(qtd1, qtd2) Then
            Dim f As New frmAVISO_CONTAS_ATRASO
            f.InformaContas(qtd1, qtd2)
            Abre_Form(f)
            f.Location = New Point(esq, topo)
        End If

        If avi.VerificaAgendas(qtd1, qtd2) Then
            Dim f As New frmAVISO_AGENDA_ATRASO
            f.InformaAgendas(qtd1, qtd2)
            Abre_Form(f)
            f.Location = New Point(esq, topo)
        End If

    End Sub
End Class
