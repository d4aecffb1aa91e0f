' A kiosk-style screen that identifies a person by a typed number or a fingerprint, shows their
' data for confirmation, then lists their active training sheets, exercise details and media, and
' prints the current sheet. Control moves through panels: identification, then person data
' (LocalizaPessoa), then sheets (CarregaFichas and CarregaDadosFichaTreino), then exercise detail
' (CarregaDadosExercicio and CarregaArquivos), then media playback. _pessoaID ties the search to
' the photo and the sheet query, and LimpaCampos resets it to zero. _fichaID feeds printing. A
' played file lives in a temp path until ApagaArquivoTemporario removes it.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Input
Imports Galnelia.Academia
Imports Galnelia.Comum
Imports System.Linq
Imports System.Data
Imports System.Windows.Data
Imports System.Drawing.Printing
Imports System.IO
Imports System.ServiceModel

Partial Public Class MainWindow
    ''' <summary>
    ''' Id of the identified person, where zero means none. LocalizaPessoa sets it, LimpaCampos
    ''' clears it, and TrocaFoto and the CarregaFichas query read it.
    ''' </summary>
    Private _pessoaID As Integer
    ''' <summary>
    ''' Id of the sheet last loaded by CarregaDadosFichaTreino. It is passed to the report when
    ''' printing.
    ''' </summary>
    Private _fichaID As Integer
    ''' <summary>
    ''' Media of the exercise shown in the detail panel. It starts from the exercise record, and
    ''' CarregaArquivos then adds the photos.
    ''' </summary>
    Private _arquivos As List(Of Exercicios.stMidia)
    ''' <summary>
    ''' Full path of the temporary copy being played. ApagaArquivoTemporario deletes the file at
    ''' this path.
    ''' </summary>
    Private _caminhoArquivoEmExecucao As String
    ''' <summary>
    ''' Written by CapturaDigital on the worker thread and read by the click handler only after the
    ''' asynchronous call reports completion.
    ''' </summary>
    Private _template As Galnelia.Comum.ScannersDigitais.TemplateScanner

    ''' <summary>
    ''' Matches CapturaDigital so that the capture can run through BeginInvoke off the UI thread.
    ''' </summary>
    Private Delegate Sub CapturaDigitalDelegate()

    ''' <summary>
    ''' Releases the GDI handle that Bitmap.GetHbitmap creates, which the garbage collector does not
    ''' free.
    ''' </summary>
    Private Declare Function DeleteObject Lib "gdi32.dll" (ByVal hObject As IntPtr) As Boolean

#Region "CAPTURA BIOMETRIA"

    ''' <summary>
    ''' Runs on a thread-pool thread and hands its result back through _template rather than a
    ''' return value.
    ''' </summary>
    Private Sub CapturaDigital()
        Dim acessoDigital As New Henry7x(_sessao)
        _template = acessoDigital.CapturaScannerSuprema(Nothing)
    End Sub

    ''' <summary>
    ''' Runs the capture in the background while the UI keeps pumping, then processes the template
    ''' on the UI thread. The button stays disabled for the whole capture, so a second capture
    ''' cannot start while one is running.
    ''' </summary>
    Private Sub btnLOCALIZAR_DIGITAL_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles btnLOCALIZAR_DIGITAL.Click

        'Desabilt botao localizar digital
        btnLOCALIZAR_DIGITAL.IsEnabled = False

        'Mostra a imagem da Digital
        pnlPESQUISA_DIGITAL.UpdateLayout()

        pnlPESQUISA_DIGITAL.Visibility = Windows.Visibility.Visible

        'Lança um delegate para efetuar a captura da digital
        Dim capturaDelegate As New CapturaDigitalDelegate(AddressOf CapturaDigital)
        ' Callback and state are Nothing, so completion is detected only by polling IsCompleted
        ' below.
        Dim asiresult As IAsyncResult = capturaDelegate.BeginInvoke(Nothing, Nothing)

        ' Every 50 ms the loop refreshes the panel and processes pending messages, so the
        ' fingerprint panel stays drawn while the worker blocks on the scanner.
        While Not asiresult.IsCompleted

            pnlPESQUISA_DIGITAL.UpdateLayout()

            DoEvents()

            canDIGITAL.UpdateLayout()

            System.Threading.Thread.Sleep(50)

        End While

        ' At this point the worker has finished, so _template holds the captured result.
        pnlPESQUISA_DIGITAL.Visibility = Windows.Visibility.Collapsed

        'Trata template
        TrataTemplate(_template)

        'Habilita botao localizar digital
        btnLOCALIZAR_DIGITAL.IsEnabled = True

    End Sub

    ''' <summary>
    ''' On a failed capture it shows the failure text. Otherwise it asks the online server which
    ''' identifier matches the template and searches for that person by NIdentificador. An empty
    ''' answer clears the screen and reports that the fingerprint was not found.
    ''' </summary>
    Private Sub TrataTemplate(ByVal Template As Galnelia.Comum.ScannersDigitais.TemplateScanner)

        Dim ip As String = ""
        Dim FactoryObj As ServiceModel.ChannelFactory(Of Galnelia.Comum.IWCFServicoOnline) = Nothing

        With Template
            If .Falha Then

                MsgBox(.MensagemFalha, MsgBoxStyle.Critical)

            Else

                Try

                    ' Clears the image so that it is not part of the object passed to
                    ' ConsultaTemplateServidor.
                    Template.Imagem = Nothing

                    'Monta nome do serviço
                    Dim porta As String = ""
                    ' ip and porta are filled by this call and form the net.tcp address below.
                    RetornaIPePortaServidorOnline(ip, porta, _sessao)

                    ' No transport security, and the same 3-second limit for opening, sending and
                    ' receiving. An unreachable server therefore fails within a few seconds
                    ' instead of after the binding defaults.
                    Dim NetBnd As New NetTcpBinding()
                    NetBnd.Security.Mode = SecurityMode.None
                    NetBnd.OpenTimeout = New TimeSpan(0, 0, 3)
                    NetBnd.SendTimeout = NetBnd.OpenTimeout
                    NetBnd.ReceiveTimeout = NetBnd.OpenTimeout

                    'Cria Factory
                    FactoryObj = New ServiceModel.ChannelFactory(Of Galnelia.Comum.IWCFServicoOnline)(NetBnd, "net.tcp://" & ip & ":" & porta)

                    'Cria canal
                    Dim CanalObj As Galnelia.Comum.IWCFServicoOnline = FactoryObj.CreateChannel

                    'Consulta nome do arquivo
                    Dim nome As String
                    ' The returned string is used as the person's NIdentificador further down, and
                    ' an empty string means there was no match.
                    nome = CanalObj.ConsultaTemplateServidor(Template)

                    'Fecha canal
                    FactoryObj.Close()


                    'Se nome vazio retorna erro
                    If nome.Length = 0 Then

                        LimpaCampos()
                        MsgBox("Biometria não encontrada", MsgBoxStyle.Exclamation)
                        Return

                    End If

                    LocalizaPessoa(Pessoas.CamposPesquisa.NIdentificador, nome)

                Catch ex As ServiceModel.EndpointNotFoundException

                    ' This catch comes before the general one so that an unreachable server gets
                    ' its own message.
                    MsgBox("Não foi possível conectar com o servidor de biometria", MsgBoxStyle.Exclamation)
                    Return

                Catch ex As Exception

                    MsgBox("Houve um erro ao comunicar com o servidor" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical)
                    Return

                Finally

                    ' Runs on every exit, the early returns included. After a successful Close the
                    ' state is Closed and nothing happens. After an exception the factory is
                    ' aborted so the channel is dropped without waiting.
                    If FactoryObj IsNot Nothing AndAlso FactoryObj.State <> CommunicationState.Closed Then FactoryObj.Abort()

                End Try

            End If
        End With

    End Sub

#End Region

#Region "PESQUISA DE PESSOAS"

    Private Sub btnLOCALIZAR_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles btnLOCALIZAR.Click

        ' A call with sender Nothing returns at once, and txtNUMERO_LostFocus calls it that way.
        If sender Is Nothing Then Exit Sub

        ' The combo box items are rows of the table built in AjustaTela, so "id" is the integer
        ' value of a CamposPesquisa member.
        LocalizaPessoa(cboTIPO_BUSCA.SelectedValue("id"), txtNUMERO.Text)

    End Sub

    Private Sub btnCANCELAR_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles btnCANCELAR.Click

        LimpaCampos()
        pnlDADOS_PESSOA.Visibility = Windows.Visibility.Collapsed

    End Sub

    ''' <summary>
    ''' If CarregaFichas finds no sheets, it has already warned and cleared the fields, so the
    ''' identification panel is shown again.
    ''' </summary>
    Private Sub btnCONFIRMAR_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles btnCONFIRMAR.Click


        pnlDADOS_PESSOA.Visibility = Windows.Visibility.Collapsed

        If CarregaFichas() Then


            pnlIDENTIFICACAO.Visibility = Windows.Visibility.Collapsed
            pnlFICHAS_MUSC.Visibility = Windows.Visibility.Visible
            cboFICHAS.Focus()
           
        Else
            pnlIDENTIFICACAO.Visibility = Windows.Visibility.Visible
        End If

    End Sub

    ''' <summary>
    ''' Clearing resets _pessoaID, so the next search starts from no person.
    ''' </summary>
    Private Sub btnVOLTAR_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles btnVOLTAR.Click

        LimpaCampos()
        pnlIDENTIFICACAO.Visibility = Windows.Visibility.Visible
        pnlFICHAS_MUSC.Visibility = Windows.Visibility.Collapsed

    End Sub

    Private Sub btnVOLTAR_EXERCICIOS_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles btnVOLTAR_EXERCICIOS.Click
        pnlDETALHES_EXERCICIO.Visibility = Windows.Visibility.Collapsed
    End Sub

    Private Sub Window_Loaded(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles Me.Loaded
        AjustaTela()
    End Sub

    ''' <summary>
    ''' Resolves the number to an id, loads the record, fills the person panel, shows the photo and
    ''' moves focus to Confirm. Any failure goes through LimpaCampos, which leaves _pessoaID at
    ''' zero.
    ''' </summary>
    Private Sub LocalizaPessoa(TipoBusca As Pessoas.CamposPesquisa, Numero As String)
        Dim acessoPessoas As New Pessoas(_sessao)
        Dim dadosPessoa As New Pessoas.stuPESSOA
        Dim acessoClass As New Galnelia.Comum.Classificacoes(_sessao)

        _pessoaID = acessoPessoas.RetornaID(TipoBusca, Numero)

        ' AndAlso short-circuits, so LocalizarPessoa runs only for a positive ID. A member in
        ' Desligado is treated the same as not found.
        If _pessoaID > 0 AndAlso acessoPessoas.LocalizarPessoa(_pessoaID, dadosPessoa) AndAlso dadosPessoa.Estado <> TipoEstadoPessoa.Desligado Then

            txtN_IDENTIFICADOR.Text = dadosPessoa.NIdentificador
            txtN_FICHA.Text = dadosPessoa.NFolha
            txtNOME.Text = dadosPessoa.Nome
            ' The record holds only a classification id, so its description is looked up for
            ' display.
            txtCLASSIF.Text = acessoClass.RetornaDescricao(dadosPessoa.ClassificacaoID)

            ' Called after _pessoaID is set, because TrocaFoto loads the photo for that id.
            TrocaFoto()
            pnlDADOS_PESSOA.Visibility = Windows.Visibility.Visible
            btnCONFIRMAR.Focus()

        Else

            LimpaCampos()

        End If

    End Sub

    ''' <summary>
    ''' Resets the search state, and not just the text boxes. Zeroing _pessoaID makes TrocaFoto and
    ''' CarregaFichas see no person, and focus goes back to the number box for a new search.
    ''' </summary>
    Private Sub LimpaCampos()

        _pessoaID = 0
        txtNUMERO.Clear()
        txtN_IDENTIFICADOR.Clear()
        txtN_FICHA.Clear()
        txtNOME.Clear()
        txtCLASSIF.Clear()
        imgFOTO.Source = Nothing
        imgFOTO.UpdateLayout()
        txtNUMERO.Focus()

    End Sub

    ''' <summary>
    ''' Converts the System.Drawing photo into a WPF BitmapSource through a GDI HBITMAP. Without a
    ''' person, or without a photo, the image is left empty.
    ''' </summary>
    Private Sub TrocaFoto()

        If _pessoaID > 0 Then

            Dim acessoPessoas As New Pessoas(_sessao)

            Dim bmp As System.Drawing.Bitmap
            Dim img As System.Drawing.Image

            img = acessoPessoas.AbreFoto(_pessoaID, 1)

            If img IsNot Nothing Then

                bmp = New System.Drawing.Bitmap(img)

                ' GetHbitmap allocates a GDI handle. The BitmapSource is built from it, and
                ' DeleteObject releases it once the source is assigned.
                Dim hBitmap As IntPtr = bmp.GetHbitmap()

                Dim imgFile As Windows.Media.Imaging.BitmapSource = Interop.Imaging.CreateBitmapSourceFromHBitmap(hBitmap, IntPtr.Zero, Int32Rect.Empty, Media.Imaging.BitmapSizeOptions.FromEmptyOptions())

                imgFOTO.Source = imgFile

                ' The handle and both drawing images are released here, after the WPF source has
                ' been created.
                DeleteObject(hBitmap)
                bmp.Dispose()
                img.Dispose()

            End If

        Else

            imgFOTO.Source = Nothing

        End If

    End Sub

    Private Sub txtNUMERO_LostFocus(sender As Object, e As System.Windows.RoutedEventArgs) Handles txtNUMERO.LostFocus

        btnLOCALIZAR_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Builds the id/descricao table behind the search-type combo box. The first two labels come
    ''' from configured field names, falling back to the given default, and RG and CPF go through
    ''' translation. Selecting index 0 makes NIdentificador the default search.
    ''' </summary>
    Private Sub AjustaTela()

        Dim tabela = New DataTable()
        tabela.Columns.Add("id", GetType(Integer))
        tabela.Columns.Add("descricao", GetType(String))

        Dim NomeNIdentificadores = _sessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")
        Dim NomeNFichas = _sessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório")

        tabela.Rows.Add(CInt(Pessoas.CamposPesquisa.NIdentificador), NomeNIdentificadores)
        tabela.Rows.Add(CInt(Pessoas.CamposPesquisa.NFolha), NomeNFichas)
        tabela.Rows.Add(CInt(Pessoas.CamposPesquisa.RG), _sessao.TraduzPalavra("RG", False, False))
        tabela.Rows.Add(CInt(Pessoas.CamposPesquisa.CPF), _sessao.TraduzPalavra("CPF", False, False))

        cboTIPO_BUSCA.DataContext = tabela
        cboTIPO_BUSCA.SelectedIndex = 0

        txtNUMERO.Focus()

        ' The fingerprint button starts hidden.
        btnLOCALIZAR_DIGITAL.Visibility = Visibility.Hidden

    End Sub

#End Region

#Region " FICHA DE MUSCULACAO"

    ''' <summary>
    ''' Queries the person's sheets that are not expired, newest date first and then by cycle. With
    ''' no rows it warns, clears the screen and returns False. Otherwise it binds LinhaComboTreino
    ''' items and selects the first one.
    ''' </summary>
    Private Function CarregaFichas() As Boolean

        Dim acesso = New Galnelia.Comum.Consultas(_sessao)
        Dim tabela = New DataTable()
        Dim cmdSQL = New Text.StringBuilder()

        cmdSQL.Append("select t.id, t.data, t.ciclo ")
        cmdSQL.Append("from fichas_treino t ")
        cmdSQL.Append("where t.pessoa_id = ")
        cmdSQL.Append(_pessoaID.ToString)
        cmdSQL.Append(" and vencida = ")
        ' BooleanSQL writes False in the form the database expects for the vencida column.
        cmdSQL.Append(acesso.BooleanSQL(False))
        cmdSQL.Append(" order by data desc, ciclo")

        tabela = acesso.RetornaTabela(cmdSQL.ToString, 0, False)

        If tabela.Rows.Count < 1 Then

            MsgBox("Não há fichas de treino cadastradas para você, contate o administrador do sistema", MsgBoxStyle.Exclamation)

            LimpaCampos()

            Return False

        Else

            cboFICHAS.DataContext = tabela

            ' The query is deferred and runs when the combo box enumerates ItemsSource.
            Dim linhas = From x In tabela
                         Select New LinhaComboTreino With {
                         .TreinoId = CInt(x("id")),
                         .Data = CDate(x("data").ToString),
                         .Ciclo = x("ciclo").ToString
                         }

            cboFICHAS.ItemsSource = linhas
            ' Setting the index raises SelectionChanged, which loads the details of the first
            ' sheet.
            cboFICHAS.SelectedIndex = 0

            Return True

        End If

    End Function

    ''' <summary>
    ''' Sets _fichaID first so that printing refers to this sheet. The header is filled only if the
    ''' sheet is found. The exercise grid is then filled from items joined with exercise names,
    ''' ordered by type and order, labelled with translated type names and grouped by type.
    ''' </summary>
    Public Sub CarregaDadosFichaTreino(ByVal FichaTreinoID As Integer)

        Dim acessoFichas = New FichaTreino(_sessao)
        Dim acessoPessoas = New Pessoas(_sessao)
        Dim acessoUsuario = New Usuarios(_sessao)
        Dim dadosFicha = New FichaTreino.stFichaTreino()
        Dim dadosFichaItem = New FichaTreino.stFichaTreinoItens()
        _fichaID = FichaTreinoID

        LimpaCamposFicha()

        If acessoFichas.LocalizarFichaTreino(FichaTreinoID, dadosFicha) Then

            ' An instructor id of zero or less means no instructor, so the field stays empty.
            If dadosFicha.InstrutorID > 0 Then
                txtINSTRUTOR.Text = acessoPessoas.RetornaNome(dadosFicha.InstrutorID)
            End If

            txtNOME_FICHA.Text = acessoPessoas.RetornaNome(dadosFicha.PessoaID)
            txtOBSERVACOES.Text = dadosFicha.Observacoes

            ' Comparing with Nothing tests against the default Date, which means no reassessment
            ' date is set.
            If dadosFicha.Reavaliacao <> Nothing Then
                txtREAVALIACAO.Text = dadosFicha.Reavaliacao.ToString("dd/MM/yyyy")
            Else
                txtREAVALIACAO.Text = String.Empty
            End If

            Dim PreTreino As DataTable = acessoFichas.LocalizarFichaTreinoItem(dadosFicha.ID, FichaTreino.TipoTreino.PreTreino)
            Dim Treino As DataTable = acessoFichas.LocalizarFichaTreinoItem(dadosFicha.ID, FichaTreino.TipoTreino.Treino)
            Dim PosTreino As DataTable = acessoFichas.LocalizarFichaTreinoItem(dadosFicha.ID, FichaTreino.TipoTreino.PosTreino)

            Dim pesq As New Galnelia.Comum.Consultas(_sessao)
            Dim strSql As New Text.StringBuilder

            strSql.Append("SELECT ft.ficha_treino_id, exercicio_id, ft.ordem, ")
            strSql.Append(" ft.serie, ft.repeticoes, ft.carga, ex.nome AS exercicio, ft.tipo_treino ")
            strSql.Append("FROM   fichas_treino_itens ft INNER JOIN exercicios ex ON ex.id = ft.exercicio_id ")

            strSql.Append("WHERE ficha_treino_id = ")
            strSql.Append(dadosFicha.ID)

            strSql.Append(" ORDER BY TIPO_TREINO, ORDEM")

            Dim dt = pesq.RetornaTabela(strSql.ToString, 0, False)
            ' Added after the query so each row can get a translated label. Rows whose type
            ' matches none of the three cases keep DBNull, which becomes an empty TipoTreino
            ' below.
            dt.Columns.Add("Treino", GetType(String))

            For Each dr In dt.Rows
                Select Case CInt(dr("tipo_treino"))
                    Case FichaTreino.TipoTreino.PreTreino
                        dr("Treino") = _sessao.TraduzPalavra("Pré-treino", False, False)
                    Case FichaTreino.TipoTreino.Treino
                        dr("Treino") = _sessao.TraduzPalavra("Treino", False, False)
                    Case FichaTreino.TipoTreino.PosTreino
                        dr("Treino") = _sessao.TraduzPalavra("Pós-Treino", False, False)
                End Select
            Next

            ' DataRow column names are case-insensitive, so "treino" finds the added "Treino"
            ' column. DBNull values become empty strings, and only exercise_id is converted
            ' without a check.
            Dim linhas = (From x In dt
                              Select New LinhaTabela With {
                              .ExercicioId = CInt(x("exercicio_id")),
                              .Exercicio = If(Not IsDBNull(x("exercicio")), x("exercicio").ToString, String.Empty),
                              .Carga = If(Not IsDBNull(x("carga")), x("carga").ToString, String.Empty),
                              .TipoTreino = If(Not IsDBNull(x("treino")), x("treino").ToString, String.Empty),
                              .Repeticoes = If(Not IsDBNull(x("repeticoes")), x("repeticoes").ToString, String.Empty),
                              .Ordem = If(Not IsDBNull(x("ordem")), x("ordem").ToString, String.Empty),
                              .Serie = If(Not IsDBNull(x("serie")), x("serie").ToString, String.Empty)
                              }).ToList

            dtgEXERCICIOS.ItemsSource = linhas

            ' Grouping is applied to the default view of the list. The rows are already sorted by
            ' tipo_treino, so the groups appear in type order.
            Dim view = CType(CollectionViewSource.GetDefaultView(dtgEXERCICIOS.ItemsSource), CollectionView)
            view.GroupDescriptions.Add(New PropertyGroupDescription("TipoTreino"))

            ' Queued on the dispatcher so the grid has built its columns for the new items before
            ' AjustaTabelaExercicio looks at them.
            Dispatcher.BeginInvoke(Sub() AjustaTabelaExercicio())

        End If

    End Sub

    ''' <summary>
    ''' Row shown in the exercise grid. Its property order must stay in line with ColunasTabela,
    ''' whose values are column display indexes from 0 (ExercicioId) to 6 (TipoTreino).
    ''' </summary>
    Public Class LinhaTabela
        Public Property ExercicioId As Integer
        Public Property Exercicio As String
        Public Property Carga As String
        Public Property Ordem As String
        Public Property Serie As String
        Public Property Repeticoes As String
        Public Property TipoTreino As String
    End Class

    ''' <summary>
    ''' Item in cboFICHAS. cboFICHAS_SelectionChanged reads TreinoId to load the chosen sheet.
    ''' </summary>
    Public Class LinhaComboTreino
        Public Property TreinoId As Integer
        Public Property Data As Date
        Public Property Ciclo As String
    End Class

    ''' <summary>
    ''' The first selected cell's item is looked up in the grid items, and the LinhaTabela found
    ''' there is opened in the detail panel.
    ''' </summary>
    Private Sub dtgEXERCICIOS_MouseDoubleClick(sender As System.Object, e As System.Windows.Input.MouseButtonEventArgs) Handles dtgEXERCICIOS.MouseDoubleClick

        If dtgEXERCICIOS.SelectedCells.Count > 0 Then

            Dim item = dtgEXERCICIOS.SelectedCells.Item(0).Item
            Dim index = dtgEXERCICIOS.Items.IndexOf(item)

            CarregaDadosExercicio(dtgEXERCICIOS.Items(index))

        End If

    End Sub


    ''' <summary>
    ''' Fills the detail panel from the exercise record and from the grid row, which supplies load,
    ''' sets and repetitions. It then builds the media list and shows the panel.
    ''' </summary>
    Private Sub CarregaDadosExercicio(ByVal Linha As LinhaTabela)

        Dim acessoExercicio = New Exercicios(_sessao)
        Dim ex = New Exercicios.stExercicio

        LimpaCamposExercicio()

        acessoExercicio.LocalizarExercicio(Linha.ExercicioId, ex)

        Me._arquivos = ex.Midia

        txtEX_NOME.Text = ex.Nome
        txtEX_DESC.Text = ex.Descricao
        txtEX_CARGA.Text = Linha.Carga
        txtEX_SERIE.Text = Linha.Serie
        txtEX_REPETICOES.Text = Linha.Repeticoes

        CarregaArquivos(Linha.ExercicioId, acessoExercicio)

        pnlDETALHES_EXERCICIO.Visibility = Windows.Visibility.Visible


    End Sub

    ''' <summary>
    ''' SelectedValue is accessed late-bound as a LinhaComboTreino. An empty selection is first
    ''' moved back to the first item.
    ''' </summary>
    Private Sub cboFICHAS_SelectionChanged(sender As System.Object, e As System.Windows.Controls.SelectionChangedEventArgs) Handles cboFICHAS.SelectionChanged

        If cboFICHAS.SelectedValue Is Nothing Then cboFICHAS.SelectedIndex = 0
        CarregaDadosFichaTreino(cboFICHAS.SelectedValue.TreinoId)

    End Sub

    Private Sub LimpaCamposFicha()

        txtINSTRUTOR.Text = String.Empty
        txtNOME_FICHA.Text = String.Empty
        txtOBSERVACOES.Text = String.Empty
        txtREAVALIACAO.Text = String.Empty

    End Sub

    Private Sub LimpaCamposExercicio()

        txtEX_CARGA.Text = String.Empty
        txtEX_DESC.Text = String.Empty
        txtEX_REPETICOES.Text = String.Empty
        txtEX_NOME.Text = String.Empty
        txtEX_SERIE.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Display indexes of the grid columns, which follow the property order of LinhaTabela.
    ''' </summary>
    Private Enum ColunasTabela As Integer
        ExercicioID = 0
        Exercicio = 1
        Carga = 2
        Ordem = 3
        Serie = 4
        Repeticoes = 5
        TipoTreino = 6
    End Enum

    ''' <summary>
    ''' UpdateLayout is called first so the columns exist. ExercicioID, Ordem and TipoTreino are
    ''' hidden, and the other columns get translated headers and fixed widths. Carga keeps its
    ''' default header.
    ''' </summary>
    Private Sub AjustaTabelaExercicio()

        Dim coluna As ColunasTabela = 0

        dtgEXERCICIOS.UpdateLayout()

        For Each col As DataGridColumn In dtgEXERCICIOS.Columns

            coluna = col.DisplayIndex

            Select Case coluna

                ' TipoTreino is hidden because the rows are already grouped under it.
                Case ColunasTabela.ExercicioID, ColunasTabela.Ordem, ColunasTabela.TipoTreino
                    col.Visibility = Windows.Visibility.Collapsed

                Case ColunasTabela.Exercicio
                    col.Header = _sessao.TraduzPalavra("Exercício", False, False)
                    col.Width = 400

                Case ColunasTabela.Carga
                    col.Width = 150

                Case ColunasTabela.Serie
                    col.Header = _sessao.TraduzPalavra("Série", False, False)
                    col.Width = 150

                Case ColunasTabela.Repeticoes
                    col.Width = 150
                    col.Header = _sessao.TraduzPalavra("Repetições/Tempo", False, False)

            End Select

        Next

    End Sub

#End Region

#Region " MIDIA "

    ''' <summary>
    ''' Makes sure _arquivos is not Nothing, then lets Ex add the photo media to it. It builds one
    ''' ArquivoExercicio per entry and binds the result to lstIMAGENS. Photos are decoded from their
    ''' bytes, and every other type shows the video icon.
    ''' </summary>
    Private Sub CarregaArquivos(ByVal ExercicioId As Integer, ByRef Ex As Exercicios)

        Dim imagensIcones As New List(Of Image)

        Dim retorno As New List(Of ArquivoExercicio)

        If _arquivos Is Nothing Then _arquivos = New List(Of Exercicios.stMidia)

        Ex.CarregaArquivos(ExercicioId, _arquivos, Exercicios.TipoMidia.Foto)

        If _arquivos IsNot Nothing Then

            For Each arq In _arquivos

                Dim bmp As New System.Windows.Media.Imaging.BitmapImage
                Dim ImagemFinal As ImageSource

                If arq.Tipo = Exercicios.TipoMidia.Foto Then
                    bmp.BeginInit()

                    bmp.StreamSource = New IO.MemoryStream(arq.Dados)
                    ' OnLoad decodes the whole stream during EndInit, so the image no longer needs
                    ' the stream. Freeze makes the image immutable.
                    bmp.CacheOption = System.Windows.Media.Imaging.BitmapCacheOption.OnLoad

                    bmp.EndInit()
                    bmp.Freeze()

                    ImagemFinal = bmp
                Else
                    ImagemFinal = modPRINCIPAL.GetImageSourceFromResource("iVIDEO.png")
                End If

                retorno.Add(New ArquivoExercicio With {.Foto = ImagemFinal, .Id = arq.Id, .Nome = arq.Nome, .Tipo = arq.Tipo})

            Next

        End If

        lstIMAGENS.ItemsSource = retorno

    End Sub

    ''' <summary>
    ''' Item bound in lstIMAGENS. Id fetches the file bytes, Nome supplies the extension and Tipo
    ''' decides what happens when playback ends.
    ''' </summary>
    Public Class ArquivoExercicio
        Public Property Id As Integer
        Public Property Nome As String
        Public Property Foto As ImageSource
        Public Property Tipo As Exercicios.TipoMidia
    End Class

    ''' <summary>
    ''' Enter does the same as a double-click on the selected media.
    ''' </summary>
    Private Sub lstIMAGENS_KeyDown(sender As Object, e As System.Windows.Input.KeyEventArgs) Handles lstIMAGENS.KeyDown

        If e.Key = Key.Enter Then
            lstIMAGENS_MouseDoubleClick(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Writes the selected media to a temporary file and plays it in place of the sheet panel. The
    ''' temporary file stays on disk until ApagaArquivoTemporario runs.
    ''' </summary>
    Private Sub lstIMAGENS_MouseDoubleClick(sender As Object, e As System.Windows.Input.MouseButtonEventArgs) Handles lstIMAGENS.MouseDoubleClick

        If lstIMAGENS.SelectedItem Is Nothing Then Exit Sub

        Dim acesso As New Exercicios(_sessao)

        Dim stream As New MemoryStream(acesso.RetornaBytesArquivo(lstIMAGENS.SelectedItem.Id))


        Dim arquivoTmp As String = Path.GetTempFileName()
        ' GetTempFileName creates a uniquely named empty file, and its base name is reused with
        ' the media's extension so the player can tell the format. For example, tmpA1B2.tmp and
        ' agachamento.mp4 give tmpA1B2.mp4 in the temp folder. The placeholder is then deleted.
        _caminhoArquivoEmExecucao = System.IO.Path.GetTempPath() & Path.GetFileNameWithoutExtension(arquivoTmp) & Path.GetExtension(lstIMAGENS.SelectedItem.NOME)
        IO.File.Delete(arquivoTmp)

        Using fs As New FileStream(_caminhoArquivoEmExecucao, FileMode.Create, FileAccess.ReadWrite)

            Dim reader As Integer = -1

            ' Copies byte by byte until ReadByte returns -1 at the end of the stream.
            Do
                reader = stream.ReadByte()

                If reader = -1 Then Exit Do

                fs.WriteByte(CByte(reader))

            Loop

            fs.Close()

        End Using

        pnlMEDIA.Visibility = Visibility.Visible
        pnlFICHAS_MUSC.Visibility = Visibility.Collapsed

        player.Source = New Uri(_caminhoArquivoEmExecucao)
        player.Play()

        player.Focus()
        pnlMEDIA.BringIntoView()
        pnlMEDIA.Focus()

    End Sub

    ''' <summary>
    ''' Only a video is stopped and offered for replay. A photo stays on screen.
    ''' </summary>
    Private Sub player_MediaEnded(sender As Object, e As System.Windows.RoutedEventArgs) Handles player.MediaEnded

        'se for video
        If lstIMAGENS.SelectedItem.Tipo = Exercicios.TipoMidia.Video Then

            player.Stop()
            btnREPRODUZIR_NOVAMENTE.Visibility = Visibility.Visible

        End If

    End Sub

    ''' <summary>
    ''' Shows the error, removes the temporary file and returns to the sheet panel.
    ''' </summary>
    Private Sub player_MediaFailed(sender As Object, e As System.Windows.ExceptionRoutedEventArgs) Handles player.MediaFailed

        MsgBox("Houve um erro ao executar o arquivo", MsgBoxStyle.Exclamation)
        ApagaArquivoTemporario()
        btnVOLTAR_MEDIA_Click(Nothing, Nothing)

    End Sub

    Private Sub btnVOLTAR_MEDIA_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles btnVOLTAR_MEDIA.Click

        pnlMEDIA.Visibility = Visibility.Collapsed
        pnlFICHAS_MUSC.Visibility = Visibility.Visible

        ApagaArquivoTemporario()

    End Sub

    ''' <summary>
    ''' Stopping, closing and clearing the source come first, so the player no longer has the file
    ''' open when it is deleted.
    ''' </summary>
    Private Sub ApagaArquivoTemporario()

        player.Stop()
        player.Close()
        player.Source = Nothing

        If IO.File.Exists(_caminhoArquivoEmExecucao) Then
            IO.File.Delete(_caminhoArquivoEmExecucao)
        End If

    End Sub


#End Region

#Region "IMPRESSAO"

    ''' <summary>
    ''' A new PrinterSettings holds the default printer, so the sheet loaded last (_fichaID) is
    ''' printed there.
    ''' </summary>
    Private Sub btnIMPRIMIR_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles btnIMPRIMIR.Click

        Dim relatorios As New Relatorios(_sessao)
        Dim printerSetting = New PrinterSettings

        relatorios.ImprimirFichaTreino(0, True, _fichaID, printerSetting.PrinterName, 1, 0)

    End Sub

#End Region

#Region "SAIR"

    ''' <summary>
    ''' End terminates the process immediately.
    ''' </summary>
    Private Sub lblSAIR_MouseLeftButtonDown(sender As Object, e As System.Windows.Input.MouseButtonEventArgs) Handles lblSAIR.MouseLeftButtonDown
        End
    End Sub

#End Region

    ''' <summary>
    ''' The video was stopped in player_MediaEnded, so Play starts it again from the beginning.
    ''' </summary>
    Private Sub btnREPRODUZIR_NOVAMENTE_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles btnREPRODUZIR_NOVAMENTE.Click

        btnREPRODUZIR_NOVAMENTE.Visibility = Visibility.Collapsed
        player.Play()

    End Sub
End Class
