' Polls the database once per second for the newest access event and the newest record event, and
' shows the person, equipment, photo and result of whichever one is new. The display is cleared
' three seconds later unless the keep-data box is checked. At startup the constructor restores the
' window size. Loaded then builds the session from the connection file, loads the equipment list
' with its saved selection, and records the current newest ids so only later events appear, before
' starting the poll. Pressing Enter on an identifier asks an online server over net.tcp about that
' person. Minimizing moves the window to the tray, and closing saves the selection, window
' geometry and keep option to user settings.
Imports Galnelia.Comum

Partial Public Class winVISU_ACESSOS

#Region "DEFINIÇÕES GLOBAIS"

    ''' <summary>
    ''' Newest eventos_acessos id already handled. Loaded seeds it with the table's current maximum,
    ''' so events that existed before the window opened are never shown, and each poll compares the
    ''' newest id against it.
    ''' </summary>
    Private ultimo_acesso_id As ULong
    ''' <summary>
    ''' Same role as ultimo_acesso_id but for eventos_registros, which is queried and tracked
    ''' separately.
    ''' </summary>
    Private ultimo_registro_id As ULong
    Private DLLSessao As New Galnelia.Comum.Sessao
    ''' <summary>
    ''' Bound as ItemsSource of lstEQUIPAMENTOS. The Selecionado flags decide which access events
    ''' are displayed and are written to My.Settings.Equipamentos on close.
    ''' </summary>
    Private lEquipamentos As New List(Of Equipamento)
    ''' <summary>
    ''' Set in Loaded from configuration. It picks which of the text box or password box is visible,
    ''' and which one SetaTextoNIdentificador and the Enter handler write and read.
    ''' </summary>
    Private UsarMascaraNIdentificador As Boolean = False
    ''' <summary>
    ''' Both brushes are captured in Loaded so LimpaCampos can undo the classification colour that
    ''' VerificaCorTela paints.
    ''' </summary>
    Private background_fora As Windows.Media.Brush
    Private background_dentro As Windows.Media.Brush

#Region "TIMERS"
    ''' <summary>
    ''' Each tick stops this timer and TestaAcessos restarts it in its Finally block, so the next
    ''' poll starts one second after the previous one finishes, however long that took.
    ''' </summary>
    Private WithEvents tmrACESSOS As New Windows.Threading.DispatcherTimer With {.Interval = TimeSpan.FromMilliseconds(1000), .IsEnabled = False}
    ''' <summary>
    ''' Works as a one-shot: the tick stops it and clears the display. Every shown event restarts
    ''' it, so a new event begins a fresh three-second countdown.
    ''' </summary>
    Private WithEvents tmrLIMPAR As New Windows.Threading.DispatcherTimer With {.Interval = TimeSpan.FromMilliseconds(3000), .IsEnabled = False}
#End Region

#Region "ICONE DA BANDEJA"
    ''' <summary>
    ''' Stays hidden until the window is minimized.
    ''' </summary>
    Private WithEvents ntiICONE As New System.Windows.Forms.NotifyIcon With {.Icon = My.Resources.icone, .Text = "Visualizador de Acessos"}
#End Region

#End Region

    ''' <summary>
    ''' AjustaTela runs here, before Loaded, so its LimpaCampos call happens while the saved
    ''' background brushes are still Nothing.
    ''' </summary>
    Public Sub New()

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        Me.AjustaTela()
    End Sub

#Region "EVENTOS DO FORM"

#Region "MENUS PRINCIPAIS"
    Private Sub lnkCONFIG_MouseDown(sender As Object, e As Windows.Input.MouseButtonEventArgs) Handles lnkCONFIG.MouseDown
        Me.brdEQUIPAMENTOS.Visibility = Windows.Visibility.Visible
        Me.canEQUIPAMENTOS.Visibility = Windows.Visibility.Visible
    End Sub

    Private Sub lnkFECHAR_EQUIPAMENTOS_MouseDown(sender As Object, e As Windows.Input.MouseButtonEventArgs) Handles lnkFECHAR_EQUIPAMENTOS.PreviewMouseDown
        Me.brdEQUIPAMENTOS.Visibility = Windows.Visibility.Hidden
        Me.canEQUIPAMENTOS.Visibility = Windows.Visibility.Hidden
    End Sub

    Private Sub lnkSAIR_MouseDown(sender As Object, e As Windows.Input.MouseButtonEventArgs) Handles lnkSAIR.MouseDown
        Me.Close()
    End Sub
#End Region

#Region "ICONE DA BANDEJA"
    ''' <summary>
    ''' Reverses the minimize handling: the window becomes visible and normal again and the tray
    ''' icon is hidden.
    ''' </summary>
    Private Sub ntiICONE_DoubleClick(sender As Object, e As EventArgs) Handles ntiICONE.DoubleClick
        Me.Visibility = Windows.Visibility.Visible
        Me.ntiICONE.Visible = False
        Me.Show()
        Me.WindowState = Windows.WindowState.Normal
    End Sub
#End Region

#Region "EQUIPAMENTOS"
    ''' <summary>
    ''' Leaving the pick-equipment option clears every flag, so the saved selection is lost.
    ''' Items.Refresh redraws the list because the flags were changed in place, and the list is then
    ''' locked.
    ''' </summary>
    Private Sub radEQUIPAMENTOS_SELECIONAR_Unchecked(sender As Object, e As Windows.RoutedEventArgs) Handles radEQUIPAMENTOS_SELECIONAR.Unchecked
        For i As Integer = 0 To Me.lEquipamentos.Count - 1
            Me.lEquipamentos(i).Selecionado = False
        Next

        Me.lstEQUIPAMENTOS.Items.Refresh()
        Me.lstEQUIPAMENTOS.IsEnabled = False
    End Sub
    Private Sub radEQUIPAMENTOS_TODOS_Unchecked(sender As Object, e As Windows.RoutedEventArgs) Handles radEQUIPAMENTOS_TODOS.Unchecked
        Me.lstEQUIPAMENTOS.IsEnabled = True
    End Sub
#End Region

#Region "TIMER"
    Private Sub tmrACESSOS_Tick(sender As Object, e As EventArgs) Handles tmrACESSOS.Tick
        Me.tmrACESSOS.Stop()
        Me.TestaAcessos()
    End Sub

    Private Sub tmrLIMPAR_Tick(sender As Object, e As EventArgs) Handles tmrLIMPAR.Tick
        Me.tmrLIMPAR.Stop()
        Me.LimpaCampos()
    End Sub
#End Region

#Region "FORM"

    ''' <summary>
    ''' Timers and the tray icon are switched off first so nothing fires or lingers after the window
    ''' is gone. Selected ids are saved as "(id)" tokens: ids 3 and 12 give "(3)(12)", which
    ''' PreencheLista searches on the next start.
    ''' </summary>
    Private Sub winVISU_ACESSOS_Closed(sender As Object, e As System.EventArgs) Handles Me.Closed
        Me.tmrACESSOS.IsEnabled = False
        Me.tmrLIMPAR.IsEnabled = False
        Me.ntiICONE.Visible = False

        Dim sb As New System.Text.StringBuilder

        For i As Integer = 0 To Me.lEquipamentos.Count - 1
            If Me.lEquipamentos(i).Selecionado = True Then
                sb.Append("(")
                sb.Append(Me.lEquipamentos(i).ID.ToString)
                sb.Append(")")
            End If
        Next

        My.Settings.Equipamentos = sb.ToString

        If Me.WindowState = Windows.WindowState.Maximized Then
            My.Settings.TamanhoJanela = "Max"
        Else
            ' Rounded with CInt and written as Height;Width;Left;Top, the order AjustaTela reads
            ' back.
            My.Settings.TamanhoJanela = CInt(Me.Height).ToString + ";" + CInt(Me.Width).ToString + ";" + CInt(Me.Left).ToString + ";" + CInt(Me.Top).ToString
        End If

        My.Settings.NaoLimparDados = Me.chkNaoLimpar.IsChecked
        My.Settings.Save()

        Me.lEquipamentos = Nothing
        Me.DLLSessao = Nothing
        GC.Collect()
    End Sub

    Private Sub winVISU_ACESSOS_Loaded(sender As Object, e As System.Windows.RoutedEventArgs) Handles Me.Loaded
        ' CriaSessao must come first because it sets the connection string that PreencheLista and
        ' every later query use.
        Me.CriaSessao()
        Me.PreencheLista()

        ' An empty value disables manual entry. Any other value enables it and is parsed later as
        ' the equipment id in the Enter handler.
        If String.IsNullOrEmpty(Me.DLLSessao.LerConfig("Permitir_Acessos_Via_Visualizador")) Then
            Me.txtN_IDENTIFICADOR.IsReadOnly = True
            Me.pwdN_IDENTIFICADOR.IsEnabled = False
        Else
            Me.txtN_IDENTIFICADOR.Background = Windows.Media.Brushes.LightYellow
            Me.pwdN_IDENTIFICADOR.Background = Windows.Media.Brushes.LightYellow
        End If

        Me.chkNaoLimpar.IsChecked = My.Settings.NaoLimparDados

        ' Only the exact, case-sensitive text "True" turns masking on; anything else shows the
        ' plain text box.
        Me.UsarMascaraNIdentificador = (Me.DLLSessao.LerConfig("UsarMascaraNIdentificador").Equals("True"))

        If Me.UsarMascaraNIdentificador Then
            Me.txtN_IDENTIFICADOR.Visibility = Windows.Visibility.Hidden
            Me.pwdN_IDENTIFICADOR.Visibility = Windows.Visibility.Visible
        Else
            Me.txtN_IDENTIFICADOR.Visibility = Windows.Visibility.Visible
            Me.pwdN_IDENTIFICADOR.Visibility = Windows.Visibility.Hidden
        End If

        ' Records the current newest ids so polling reacts only to events inserted after startup.
        ' An empty table leaves the id at 0, so its first event of any other id will be shown.
        Dim consultas As New Galnelia.Comum.Consultas(Me.DLLSessao)
        Dim dt As DataTable = consultas.RetornaTabela("select id from eventos_acessos order by id desc", 1, False)

        If dt.Rows.Count > 0 Then
            Me.ultimo_acesso_id = ULong.Parse(dt.Rows(0)("id").ToString)
        End If

        dt = consultas.RetornaTabela("select id from eventos_registros order by id desc", 1, False)

        If dt.Rows.Count > 0 Then
            Me.ultimo_registro_id = CULng(dt.Rows(0)("id"))
        End If

        ' Polling starts only after both ids are seeded.
        Me.tmrACESSOS.Start()

        ' Captured here so the designer's brushes can be restored after a classification colour is
        ' shown.
        Me.background_fora = Me.Background
        Me.background_dentro = Me.canPRINCIPAL.Background

        Me.DLLSessao.TituloAplicacao = Me.DLLSessao.LerConfig("tipo")

        ' "ACESSO.NET" in any casing, or an empty value, becomes "Acesso.Net" and leaves the
        ' window untitled by configuration. Any other value, for example XYZ, gives the title
        ' "Visualizador de Acessos - XYZ".
        If Me.DLLSessao.TituloAplicacao.ToUpper = "ACESSO.NET" Or String.IsNullOrEmpty(Me.DLLSessao.TituloAplicacao) Then
            Me.DLLSessao.TituloAplicacao = "Acesso.Net"
        End If

        ' An optional jcm.lgt file in the application folder replaces the header image.
        If IO.File.Exists(Me.DLLSessao.CaminhoApp + "jcm.lgt") Then
            Dim brtLOGO As New Windows.Media.Imaging.BitmapImage(New Uri(Me.DLLSessao.CaminhoApp + "jcm.lgt"))
            Me.imgICONE.Source = brtLOGO
        End If

        If EhPersonalizado() Then
            Me.lblTITULO.Content = "Visualizador de Acessos"
            Me.lblSUBTITULO.Content = Me.DLLSessao.TituloAplicacao
            Me.Title = "Visualizador de Acessos - " + Me.DLLSessao.TituloAplicacao
        End If
    End Sub

    ''' <summary>
    ''' True for any title except exactly "Acesso.Net", the value Loaded substitutes for empty or
    ''' default configuration.
    ''' </summary>
    Public Function EhPersonalizado() As Boolean
        Return Me.DLLSessao.TituloAplicacao <> "Acesso.Net"
    End Function

    ''' <summary>
    ''' Minimizing hides the window, leaving the tray icon's double-click as the way back.
    ''' </summary>
    Private Sub winVISU_ACESSOS_StateChanged(sender As Object, e As System.EventArgs) Handles Me.StateChanged
        If Me.WindowState = Windows.WindowState.Minimized Then
            Me.Visibility = Windows.Visibility.Hidden
            Me.ntiICONE.Visible = True
        End If
    End Sub
#End Region

#End Region

#Region "FUNÇÕES E SUBS"

    ''' <summary>
    ''' Called from the constructor before any session exists, so it relies only on My.Settings.
    ''' </summary>
    Private Sub AjustaTela()
        Me.LimpaCampos()

        ' "Max" in any casing skips restoring. Any other value must hold four numbers separated
        ' by ';' in the order written at close (Height;Width;Left;Top), or CInt throws from the
        ' constructor. A fractional value saved by an older version is rounded.
        If My.Settings.TamanhoJanela.ToUpper <> "MAX" Then
            Me.WindowState = Windows.WindowState.Normal
            Dim vDADOS() As String = My.Settings.TamanhoJanela.Split(";"c)
            Me.Height = CInt(vDADOS(0))
            Me.Width = CInt(vDADOS(1))
            Me.Left = CInt(vDADOS(2))
            Me.Top = CInt(vDADOS(3))
        End If
    End Sub

    ''' <summary>
    ''' CaminhoApp gets a trailing backslash because file names are appended to it directly, here
    ''' and in Loaded.
    ''' </summary>
    Private Sub CriaSessao()
        Me.DLLSessao.TipoSistema = TiposSistema.SistemaPrincipal
        Me.DLLSessao.CaminhoApp = My.Application.Info.DirectoryPath + "\"
        Me.DLLSessao.Idioma = Idiomas.Portugues
        Me.DLLSessao.NomeSistema = "Visualizador de Acessos"

        ' Without the connection file, a message is shown, the configurator in the same folder is
        ' launched, and End stops the whole process, so Loaded never continues.
        If Not IO.File.Exists(Me.DLLSessao.CaminhoApp + "conexao_db.ini") Then
            MsgBox("A conexão com o banco de dados ainda não foi configurada. O sistema irá abrir o configurador de banco de dados agora.", MsgBoxStyle.Critical)
            Process.Start(Me.DLLSessao.CaminhoApp + "ConfiguradorBancoDeDados.exe")

            End
        End If

        Dim ConexaoBanco As New ConexaoBancoDeDados(Me.DLLSessao)
        Dim strConfigBanco As ConexaoBancoDeDados.stuCONFIG_BANCO = ConexaoBanco.CarregaArquivo(Me.DLLSessao.CaminhoApp + "conexao_db.ini")

        Me.DLLSessao.TipoBancoDeDados = strConfigBanco.TipoBancoDados
        Me.DLLSessao.ConexaoBancoDeDados = ConexaoBanco.RetornaStringConexao(strConfigBanco, False)

        Dim DLLUsuarios As New Usuarios(Me.DLLSessao)
        Dim strUsuario As New Usuarios.stuUSUARIOS

        ' Loads the user with id 1 into the structure passed in, stores it in the session and
        ' registers that user's login.
        DLLUsuarios.LocalizarUsuario(1, strUsuario)
        Me.DLLSessao.DadosUsuario = strUsuario
        DLLUsuarios.RegistraLogin(strUsuario.ID)
    End Sub

    Private Sub PreencheLista()
        Dim consultas As New Galnelia.Comum.Consultas(Me.DLLSessao)
        ' Loads every equipment row ordered by codigo, with the list text built as "codigo -
        ' descricao".
        Dim dt As DataTable = consultas.RetornaTabela("select id, codigo + ' - ' + descricao as descricao from equipamentos order by codigo", 0, False)

        Me.lEquipamentos.Clear()

        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                ' The selection is restored by searching the saved string for "(id)". The
                ' parentheses keep id 1 from matching inside "(12)".
                Me.lEquipamentos.Add(New Equipamento With {.ID = Integer.Parse(dr("id").ToString), .Descricao = dr("descricao").ToString, .Selecionado = My.Settings.Equipamentos.Contains("(" + dr("id").ToString + ")")})
            Next
        End If

        ' If any restored item is selected, the pick-equipment option is checked. Otherwise the
        ' option keeps its designer state.
        For i As Integer = 0 To Me.lEquipamentos.Count - 1
            If Me.lEquipamentos(i).Selecionado Then
                Me.radEQUIPAMENTOS_SELECIONAR.IsChecked = True

                Exit For
            End If
        Next

        Me.lstEQUIPAMENTOS.ItemsSource = Me.lEquipamentos
    End Sub

    ''' <summary>
    ''' The null checks matter because the first call comes from the constructor, before Loaded has
    ''' captured the brushes.
    ''' </summary>
    Private Sub LimpaCampos()
        Me.txtDATA_HORA.Text = ""
        Me.SetaTextoNIdentificador("")
        Me.txtEQUIPAMENTO.Text = ""
        Me.txtRG.Text = ""
        Me.txtNOME.Text = ""
        Me.txtCLASSIFICACAO.Text = ""
        Me.imgFOTO.Source = Nothing
        Me.lblACESSO.Content = ""
        Me.txtAVISO_VENCTO.Text = ""

        If Me.background_dentro IsNot Nothing Then Me.canPRINCIPAL.Background = Me.background_dentro
        If Me.background_fora IsNot Nothing Then Me.Background = Me.background_fora
    End Sub

    ''' <summary>
    ''' Access events are checked before record events. If both have new rows in the same tick, the
    ''' record event clears and overwrites the access display. An exception in the first call skips
    ''' the second for that tick.
    ''' </summary>
    Private Sub TestaAcessos()
        Try
            Me.VerificaEventosAcessos()
            Me.VerificaEventosRegistros()
        Catch ex As Exception
            ' A failed poll is retried on the next tick.
            Diagnostics.Debug.WriteLine(ex.Message)
        Finally
            Me.tmrACESSOS.Start()
        End Try
    End Sub

    ''' <summary>
    ''' Writes to whichever field the mask setting made visible.
    ''' </summary>
    Private Sub SetaTextoNIdentificador(texto As String)
        If Me.UsarMascaraNIdentificador Then
            Me.pwdN_IDENTIFICADOR.Password = texto
        Else
            Me.txtN_IDENTIFICADOR.Text = texto
        End If
    End Sub

    ''' <summary>
    ''' Forwards to the text box handler so Enter in the password box follows the same path.
    ''' </summary>
    Private Sub pwdN_IDENTIFICADOR_KeyDown(sender As Object, e As Windows.Input.KeyEventArgs) Handles pwdN_IDENTIFICADOR.KeyDown
        Me.txtN_IDENTIFICADOR_KeyDown(sender, e)
    End Sub

    Private Sub txtN_IDENTIFICADOR_KeyDown(sender As Object, e As Windows.Input.KeyEventArgs) Handles txtN_IDENTIFICADOR.KeyDown
        If e.Key = Windows.Input.Key.Enter Then
            Dim pipeFactory As System.ServiceModel.ChannelFactory(Of IWCFServicoOnline) = Nothing
            Try
                Dim ip As String = ""
                Dim porta As String = ""
                Dim idEquipamento As Integer
                Dim identificador As String

                ' ip and porta are filled by reference from the session's configuration.
                Galnelia.Comum.modPUBLICO.RetornaIPePortaServidorOnline(ip, porta, Me.DLLSessao)

                Dim binding As New System.ServiceModel.NetTcpBinding
                binding.Security.Mode = ServiceModel.SecurityMode.None
                ' The same three-second limit is used for open, send and receive, so an
                ' unreachable server blocks the UI thread only briefly.
                binding.OpenTimeout = New TimeSpan(0, 0, 3)
                binding.SendTimeout = binding.OpenTimeout
                binding.ReceiveTimeout = binding.OpenTimeout

                pipeFactory = New System.ServiceModel.ChannelFactory(Of IWCFServicoOnline)(binding, "net.tcp://" + ip + ":" + porta)
                Dim servico As IWCFServicoOnline = pipeFactory.CreateChannel()
                Dim resposta As stuRESPOSTA_ONLINE

                ' A non-numeric configuration value makes CInt throw, which the general Catch
                ' reports in a message box.
                idEquipamento = CInt(Me.DLLSessao.LerConfig("Permitir_Acessos_Via_Visualizador"))
                If Me.UsarMascaraNIdentificador Then
                    identificador = Me.pwdN_IDENTIFICADOR.Password
                Else
                    identificador = Me.txtN_IDENTIFICADOR.Text
                End If
                resposta = servico.ProcuraPessoaServidor(identificador, idEquipamento)

                ' Only a not-found answer is shown here; it displays a denial and schedules
                ' clearing unless the keep box is checked.
                If resposta.NaoEncontrado Then
                    Me.lblACESSO.Foreground = Windows.Media.Brushes.Red
                    Me.lblACESSO.Content = "ACESSO NEGADO - Não Encontrado"

                    If Me.chkNaoLimpar.IsChecked = False Then Me.tmrLIMPAR.Start()
                End If

                ' Any result other than Negado asks for release, but LiberarAcesso only sends it
                ' when the equipment's Tipo is 19.
                If resposta.Liberacao <> TiposRespostaOnline.Negado Then
                    Me.LiberarAcesso(servico, idEquipamento)
                End If

                ' Close is used on success. The Abort in Finally also runs after failures, so the
                ' factory is torn down on every path.
                pipeFactory.Close()
            Catch ex As ServiceModel.EndpointNotFoundException
                ' An unreachable endpoint gets its own message, while other errors append
                ' ex.Message to a generic one.
                MsgBox(Me.DLLSessao.TraduzPalavra("Não foi possível conectar com o servidor online", False, False), MsgBoxStyle.Exclamation)
            Catch ex As Exception
                MsgBox(Me.DLLSessao.TraduzPalavra("Houve um erro ao comunicar com o servidor", False, False) + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Finally
                If pipeFactory IsNot Nothing Then pipeFactory.Abort()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Looks the equipment up by id, and nothing is sent if the lookup fails.
    ''' </summary>
    Private Sub LiberarAcesso(s As IWCFServicoOnline, equipamentoId As Integer)
        Dim DLLEquipamentos As New Equipamentos(Me.DLLSessao)
        Dim strEquipamento As New Equipamentos.stuEQUIPAMENTO

        If DLLEquipamentos.LocalizarEquipamento(equipamentoId, strEquipamento) Then
            If strEquipamento.Tipo = 19 Then
                s.LiberarAcesso(equipamentoId)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the newest row is shown. If the last seen id is 100 and the newest is 103, only 103 is
    ''' displayed, and 101 and 102 are never shown.
    ''' </summary>
    Private Sub VerificaEventosAcessos()
        Dim consultas As New Galnelia.Comum.Consultas(Me.DLLSessao)
        Dim dt As DataTable = consultas.RetornaTabela("select id from eventos_acessos order by id desc", 1, False)
        ' The test is for inequality rather than a greater id, so any change of the newest id
        ' triggers a display.
        Dim insere As Boolean = (dt.Rows.Count > 0) AndAlso (ULong.Parse(dt.Rows(0)("id").ToString) <> Me.ultimo_acesso_id)

        If insere Then
            Me.ultimo_acesso_id = ULong.Parse(dt.Rows(0)("id").ToString)

            Dim sb As New Text.StringBuilder

            sb.Append("select a.pessoa_id, a.negado, a.descricao, a.equipamento_id,")
            sb.Append(" p.n_identificador, p.nome, p.rg, a.data, a.hora,")
            sb.Append(" e.codigo as equip_codigo, e.descricao as equip_descricao,")
            sb.Append(" c.descricao as classificacao, p.classificacao_id")
            sb.Append(" from eventos_acessos a, pessoas p, equipamentos e, classificacoes c")
            ' These are inner joins. An event whose person, equipment or classification row is
            ' missing returns no rows, and because the id was already advanced, that event is
            ' skipped for good.
            sb.Append(" where p.id = a.pessoa_id and e.id = a.equipamento_id and c.id = p.classificacao_id and a.id = ")
            sb.Append(Me.ultimo_acesso_id.ToString)

            dt = consultas.RetornaTabela(sb.ToString, 0, False)

            If dt.Rows.Count <> 0 Then
                Dim selecionado As Boolean = False

                ' With "all" checked every event passes. Otherwise the event's equipment_id must
                ' belong to a selected item in lEquipamentos.
                If Me.radEQUIPAMENTOS_TODOS.IsChecked Then
                    selecionado = True
                Else
                    For i As Integer = 0 To Me.lEquipamentos.Count - 1
                        If Me.lEquipamentos(i).Selecionado And Me.lEquipamentos(i).ID = Integer.Parse(dt.Rows(0)("equipamento_id").ToString) Then
                            selecionado = True

                            Exit For
                        End If
                    Next
                End If

                If selecionado Then
                    ' Stopping the timer first prevents a pending clear from wiping the event
                    ' about to be shown.
                    Me.tmrLIMPAR.Stop()
                    Me.LimpaCampos()

                    Dim mesDll As New MensagensEspecificas(Me.DLLSessao)
                    ' A result above 0 means the person and equipment have a specific message,
                    ' which opens in a separate non-modal window with the person's name.
                    Dim mensagemID As Integer = mesDll.RetornaID(CInt(dt.Rows(0)("pessoa_id")), CInt(dt.Rows(0)("equipamento_id")), True)

                    If mensagemID > 0 Then
                        Dim mensagem As New MensagensEspecificas.stuMensagemEspecifica

                        mesDll.LocalizarMensagem(mensagemID, mensagem)

                        Dim texto As New winAVISO_ACESSO

                        texto.Pessoa = dt.Rows(0)("nome").ToString
                        texto.Aviso = mensagem.MensagemPopup
                        texto.Show()
                    End If

                    ' The date is formatted dd/MM/yyyy, and the integer hora column is turned into
                    ' clock text by HoraSegundos.
                    Me.txtDATA_HORA.Text = CDate(dt.Rows(0)("data")).ToString("dd/MM/yyyy") + " - " + Galnelia.Comum.modPUBLICO.HoraSegundos(CInt(dt.Rows(0)("hora")))

                    Me.SetaTextoNIdentificador(dt.Rows(0)("n_identificador").ToString)
                    Me.txtEQUIPAMENTO.Text = dt.Rows(0)("equip_codigo").ToString + " - " + dt.Rows(0)("equip_descricao").ToString
                    Me.txtRG.Text = dt.Rows(0)("rg").ToString
                    Me.txtNOME.Text = dt.Rows(0)("nome").ToString
                    Me.txtCLASSIFICACAO.Text = dt.Rows(0)("classificacao").ToString

                    Me.VerificaFoto(CInt(dt.Rows(0)("pessoa_id")))
                    Me.VerificaCorTela(CInt(dt.Rows(0)("classificacao_id")))

                    ' The negado column goes through its string form into CBool: red for denied,
                    ' green otherwise.
                    If CBool(dt.Rows(0)("negado").ToString) Then
                        Me.lblACESSO.Foreground = Windows.Media.Brushes.Red
                    Else
                        Me.lblACESSO.Foreground = Windows.Media.Brushes.Green
                    End If

                    Me.lblACESSO.Content = dt.Rows(0)("descricao").ToString

                Else
                    ' Events on unselected equipment only replace the label text. The previous
                    ' fields are not cleared in this branch.
                    Me.lblACESSO.Foreground = Windows.Media.Brushes.Red
                    Me.lblACESSO.Content = "Você não tem permissão para visualizar o acesso"
                End If

                ' The clear countdown starts for both branches unless the keep box is checked.
                If Me.chkNaoLimpar.IsChecked = False Then Me.tmrLIMPAR.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same polling scheme as VerificaEventosAcessos, but with no equipment filter, and always
    ''' shown in red.
    ''' </summary>
    Private Sub VerificaEventosRegistros()
        Dim consultas As New Galnelia.Comum.Consultas(Me.DLLSessao)
        Dim dt As DataTable = consultas.RetornaTabela("select id from eventos_registros order by id desc", 1, False)
        Dim insere As Boolean = (dt.Rows.Count > 0) AndAlso (CULng(dt.Rows(0)("id")) <> Me.ultimo_registro_id)

        If insere Then
            Me.ultimo_registro_id = CULng(dt.Rows(0)("id"))

            Dim sb As New Text.StringBuilder

            sb.Append("select er.data, er.hora, er.descricao, ")
            sb.Append("p.id as pessoa_id, p.n_identificador, p.nome, p.rg, ")
            sb.Append("c.descricao as classificacao, c.id as classificacao_id ")
            sb.Append("from eventos_registros er ")
            ' Left joins keep record events that have no person, so their date and description
            ' still appear.
            sb.Append("left join pessoas p on er.pessoa_id = p.id ")
            sb.Append("left join classificacoes c on p.classificacao_id = c.id ")
            sb.Append("where er.id = ")
            sb.Append(Me.ultimo_registro_id)

            dt = consultas.RetornaTabela(sb.ToString, 0, False)

            If dt.Rows.Count > 0 Then
                Me.tmrLIMPAR.Stop()
                Me.LimpaCampos()

                Me.txtDATA_HORA.Text = CDate(dt.Rows(0)("data")).ToString("dd/MM/yyyy") + " - " + Galnelia.Comum.modPUBLICO.HoraSegundos(CInt(dt.Rows(0)("hora")))

                Me.lblACESSO.Foreground = Windows.Media.Brushes.Red
                Me.lblACESSO.Content = dt.Rows(0)("descricao").ToString

                ' Without a person, only the date, time and description are shown.
                If Not dt.Rows(0)("pessoa_id") Is DBNull.Value Then
                    Me.SetaTextoNIdentificador(dt.Rows(0)("n_identificador").ToString)
                    Me.txtNOME.Text = dt.Rows(0)("nome").ToString
                    ' rg is checked for DBNull explicitly, while the other person columns rely on
                    ' ToString.
                    Me.txtRG.Text = If(dt.Rows(0)("rg") Is DBNull.Value, "", dt.Rows(0)("rg").ToString)
                    Me.txtCLASSIFICACAO.Text = dt.Rows(0)("classificacao").ToString

                    Me.VerificaFoto(CInt(dt.Rows(0)("pessoa_id")))
                    Me.VerificaCorTela(CInt(dt.Rows(0)("classificacao_id")))
                End If

                If Me.chkNaoLimpar.IsChecked = False Then Me.tmrLIMPAR.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The colour is applied only when a configuration exists for the classification and its colour
    ''' is neither empty nor zero ARGB. The System.Drawing channels are copied into a WPF colour.
    ''' </summary>
    Private Sub VerificaCorTela(classificacaoId As Integer)
        Dim cDll As New Galnelia.Comum.ConfigTelasPessoas(Me.DLLSessao)
        Dim cConfig As Galnelia.Comum.ConfigTelasPessoas.stuConfigTela = cDll.RetornaConfigTela(classificacaoId)

        If cConfig.ClassificacaoID > 0 Then
            If Not cConfig.CorFundoTela.IsEmpty And Not (cConfig.CorFundoTela.ToArgb = 0) Then
                Dim brush As New Windows.Media.SolidColorBrush(Windows.Media.Color.FromArgb(cConfig.CorFundoTela.A, cConfig.CorFundoTela.R, cConfig.CorFundoTela.G, cConfig.CorFundoTela.B))

                ' The window and the inner canvas get the same brush, and LimpaCampos restores
                ' both.
                Me.Background = brush
                Me.canPRINCIPAL.Background = brush
            End If
        End If
    End Sub

    Private Sub VerificaFoto(pessoaId As Integer)
        Dim dll As New Galnelia.Academia.Pessoas(Me.DLLSessao)
        Dim foto As Drawing.Image = Nothing

        Dim consultas As New Galnelia.Comum.Consultas(Me.DLLSessao)
        ' Photo slots flagged for display, tried in their ordem order.
        Dim dt As DataTable = consultas.RetornaTabela("select id from fotos_cadastro where mostrar_visu = " + consultas.BooleanSQL(True) + " order by ordem", 0, False)

        Try
            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    foto = dll.AbreFoto(pessoaId, CInt(dr("id")))

                    ' The first slot that yields a photo wins.
                    If Not foto Is Nothing Then Exit For
                Next
            Else
                ' When no slot is flagged, slot 1 is tried.
                foto = dll.AbreFoto(pessoaId, 1)
            End If
        Finally
            ' The table is disposed even if AbreFoto throws, and the exception still reaches the
            ' Catch in TestaAcessos.
            If Not dt Is Nothing Then dt.Dispose()
        End Try

        If Not foto Is Nothing Then
            Dim stm As New IO.MemoryStream
            Dim bmp As Windows.Media.Imaging.BitmapImage

            ' The System.Drawing image is re-encoded as PNG into memory so WPF can decode it as a
            ' BitmapImage.
            foto.Save(stm, Drawing.Imaging.ImageFormat.Png)
            foto.Dispose()
            ' The stream is rewound after writing so the BitmapImage decodes from the first byte.
            stm.Position = 0
            bmp = New Windows.Media.Imaging.BitmapImage
            bmp.BeginInit()
            bmp.StreamSource = stm
            bmp.EndInit()

            Me.imgFOTO.Source = bmp
        End If
    End Sub

#End Region


End Class
