' Windows Forms editor that creates or edits an exercise: name, description, execution type,
' stretching flag and an ordered list of photo and video files. Loading, saving and adding files
' each run through a delegate's BeginInvoke on a worker thread. The UI thread meanwhile pumps
' messages with Application.DoEvents, so the worker's Me.Invoke calls on controls can complete.
' The media list, its Ordem numbers and the ListView share one invariant: after RefazOrdem, the
' item at list index i is the media whose Ordem is i + 1. Each lookup from a selected item relies
' on that invariant.
Imports System.IO
Imports System.Drawing
Imports Galnelia.Academia
Imports Galnelia.Comum

Public Class frmEXERCICIOS_DADOS
    'Variáveis da Tela
    Private _exercicioId As Integer
    ''' <summary>
    ''' Media shown in lstIMAGENS, kept sorted by Ordem; each entry's Acao tells the save what to do
    ''' with that file.
    ''' </summary>
    Private _arquivos As List(Of Exercicios.stMidia)
    ''' <summary>
    ''' Ids of media removed by btnREM, sent as ListaExcluir on save; created in AjustaTela, so the
    ''' form must have loaded before any removal.
    ''' </summary>
    Private _listaExcluir As List(Of Integer)

#Region "CONSTANTES  DA TELA"
    ''' <summary>
    ''' Edge in pixels of the square thumbnails, used for both the ImageList size and the
    ''' ArrumaTamanhoFoto target.
    ''' </summary>
    Private Const _PAGE_SIZE As Integer = 64

#End Region

#Region "DELEGATES"
    ''' <summary>
    ''' The delegates below exist only so their methods can be started with BeginInvoke off the UI
    ''' thread.
    ''' </summary>
    Private Delegate Sub RetornaDadosDelegate(ByVal id As Integer)
    Private Delegate Sub EnviaDadosDelegate(ByVal dados As Exercicios.stExercicio)
    Private Delegate Sub CarregaArquivosDelagate()
    Private Delegate Sub AdicionaArquivoDelegate(ByVal arquivos() As String, ByVal tipo As Exercicios.TipoMidia)
#End Region

#Region "ENUMS"
    ''' <summary>
    ''' Direction passed to AlteraOrdem: Esquerda moves an item one place toward the start, Direita
    ''' one place toward the end.
    ''' </summary>
    Private Enum OrdemSentido As Byte
        Esquerda
        Direita
    End Enum
#End Region

#Region "MÉTODOS DE RETORNO DE DADOS"
    ''' <summary>
    ''' Runs on the worker thread started by CarregaDados, so every control access below goes
    ''' through Me.Invoke.
    ''' </summary>
    Public Sub RetornaDados(ByVal Id As Integer)
        Dim Exercicio As New Exercicios(DLLSessao)
        Dim Dados As New Exercicios.stExercicio

        If (Exercicio.LocalizarExercicio(Id, Dados)) Then
            _exercicioId = Id
            ' The media list comes from the found record; if the lookup fails, _exercicioId stays
            ' 0 and the list is created empty below.
            _arquivos = Dados.Midia

            Dim cadastroRestricao As New Comum.RestricoesCadastros(DLLSessao)

            ' Fields are filled on the UI thread; SelectedIndex relies on TipoExecucao matching
            ' the item order set in EncheCombos.
            Me.Invoke(New MethodInvoker(Sub()
                                            Me.txtNOME.Text = Dados.Nome
                                            Me.txtDESCRICAO.Text = Dados.Descricao
                                            Me.cboEXECUCAO.SelectedIndex = Dados.TipoExecucao
                                            Me.chkALONGAMENTO.Checked = Dados.Alongamento
                                            Me.lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar")

                                            ' Concluir is disabled when the Alterar restriction
                                            ' check for Exercicios returns True for the current
                                            ' user.
                                            If cadastroRestricao.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Exercicios, Comum.RestricoesCadastros.TiposAcao.Alterar) Then
                                                Me.btnCONCLUIR.Enabled = False
                                            End If
                                        End Sub))
        End If

        If (_arquivos Is Nothing) Then
            _arquivos = New List(Of Exercicios.stMidia)
        End If

        ' Called even when the lookup failed, with the Foto type and the shared list.
        Exercicio.CarregaArquivos(Id, _arquivos, Exercicios.TipoMidia.Foto)

        ' Renumbering must come before building the view, so list positions and Ordem agree for
        ' the later selection lookups.
        RefazOrdem()
        CarregaArquivos()
    End Sub


    Public Sub CarregaDados(ByVal Id As Integer)

        pnlPROCESSANDO.Visible = True

        Dim Chamada As RetornaDadosDelegate

        Chamada = New RetornaDadosDelegate(AddressOf RetornaDados)

        ' Starts RetornaDados on a pool thread; the loop polls every 50 ms, with DoEvents keeping
        ' the form painting and letting the worker's Invoke calls run, since a fully blocked UI
        ' thread could not service them.
        Dim Call_back As IAsyncResult = Chamada.BeginInvoke(Id, Nothing, Nothing)

        While Not (Call_back.IsCompleted)
            Application.DoEvents()

            Threading.Thread.Sleep(50)
        End While

        pnlPROCESSANDO.Visible = False

    End Sub

    ''' <summary>
    ''' Rebuilds lstIMAGENS from _arquivos in list order; each item's ImageKey is its Ordem text,
    ''' matching the key under which its thumbnail is added to the ImageList.
    ''' </summary>
    Private Sub CarregaArquivos()
        Dim imglist As New ImageList

        imglist.ImageSize = New Drawing.Size(_PAGE_SIZE, _PAGE_SIZE)
        imglist.ColorDepth = ColorDepth.Depth32Bit
        imglist.TransparentColor = Color.Transparent

        ' The ListView is cleared and given the new ImageList on the UI thread before items are
        ' added, so old thumbnails and keys do not carry over.
        Me.Invoke(New MethodInvoker(Sub()
                                        lstIMAGENS.Clear()

                                        lstIMAGENS.LargeImageList = imglist
                                    End Sub))

        If _arquivos IsNot Nothing Then
            For Each arq In _arquivos
                Dim arquivo As New ListViewItem
                Dim ord As String
                Dim img As Image

                arquivo = New ListViewItem(Path.GetFileNameWithoutExtension(arq.Nome))
                arquivo.ImageKey = arq.Ordem.ToString

                If arq.Tipo = Exercicios.TipoMidia.Foto Then
                    ' Photos are decoded from the bytes held in memory, then letterboxed to 64x64;
                    ' videos all share one resource icon.
                    img = New Bitmap(New IO.MemoryStream(arq.Dados))

                    img = ArrumaTamanhoFoto(img, _PAGE_SIZE, _PAGE_SIZE)
                Else
                    img = My.Resources.iVIDEO
                End If

                ord = arq.Ordem.ToString
                ' The key string is taken into a local first, so each Invoke adds the thumbnail
                ' under the key for this item.
                Me.Invoke(New MethodInvoker(Sub()
                                                imglist.Images.Add(ord, img)
                                            End Sub))

                Me.Invoke(New MethodInvoker(Sub()
                                                lstIMAGENS.Items.Add(arquivo)
                                            End Sub))


            Next
        End If

    End Sub

    ''' <summary>
    ''' Fits the image inside largura x altura, keeping its aspect ratio and centring it on a white
    ''' background with padding on one axis.
    ''' </summary>
    Private Function ArrumaTamanhoFoto(ByVal imagem As Image, ByVal largura As Integer, ByVal altura As Integer) As Image
        Dim left As Integer = 0
        Dim top As Integer = 0
        Dim srcwidth As Integer = imagem.Width
        Dim srcheight As Integer = imagem.Height
        Dim leftpad As Integer = 0
        Dim toppad As Integer = 0

        Dim targetwidth As Integer
        Dim targetheight As Integer

        Dim scale As Single = 0.0
        Dim nPercentW, nPercentH As Single

        ' Scale factors for each axis; the smaller one wins, so the whole image fits inside the
        ' target.
        nPercentW = CSng(largura / srcwidth)
        nPercentH = CSng(altura / srcheight)

        ' Example: a 200x100 photo into 64x64 gives W = 0.32 and H = 0.64, so the width limits,
        ' scale = 0.32, toppad = (64 - 32) / 2 = 16 and the target is 64x32.
        If (nPercentH < nPercentW) Then
            scale = nPercentH
            leftpad = Convert.ToInt16((largura - (srcwidth * scale)) / 2)
        Else
            scale = nPercentW
            toppad = Convert.ToInt16((altura - (srcheight * scale)) / 2)
        End If

        targetwidth = CType(Math.Truncate(srcwidth * scale), Integer)
        targetheight = CType(Math.Truncate(srcheight * scale), Integer)


        ' Create the new image object for manipulation
        Dim image As New Bitmap(largura, altura)
        image.SetResolution(imagem.HorizontalResolution, imagem.VerticalResolution)

        Dim graphic As Graphics = Graphics.FromImage(image)
        graphic.Clear(Color.White)

        ' The whole source rectangle is drawn into the padded target rectangle; the rest stays
        ' white from the Clear.
        graphic.DrawImage(imagem, New Rectangle(leftpad, toppad, targetwidth, targetheight), New Rectangle(left, top, srcwidth, srcheight), GraphicsUnit.Pixel)
        graphic.Dispose()

        ' Return the processed image is desired width and height
        Return image

    End Function

#End Region

#Region "MÉTODOS DE INCLUSÃO DE DADOS"
    ''' <summary>
    ''' Item order defines TipoExecucao: index 0 is by repetitions and index 1 is by time, as both
    ''' MontaEstrutura and RetornaDados use the index directly.
    ''' </summary>
    Private Sub EncheCombos()
        With cboEXECUCAO
            With .Items
                .Add(DLLSessao.TraduzPalavra("Por repetições"))
                .Add(DLLSessao.TraduzPalavra("Por tempo"))
            End With

            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Runs on the UI thread before the save starts, so EnviaDados never has to read the controls
    ''' from its worker thread.
    ''' </summary>
    Private Sub MontaEstrutura(ByRef dados As Exercicios.stExercicio)
        dados.Nome = txtNOME.Text
        dados.Descricao = txtDESCRICAO.Text
        dados.Alongamento = chkALONGAMENTO.Checked
        dados.TipoExecucao = cboEXECUCAO.SelectedIndex

    End Sub

    ''' <summary>
    ''' Runs on the worker thread started by btnCONCLUIR_Click; focus changes and the close go
    ''' through Me.Invoke.
    ''' </summary>
    Private Sub EnviaDados(ByVal dados As Exercicios.stExercicio)
        ' Nothing is saved unless the password check for the registration type passes.
        If Testa_Senha(Comum.Usuarios.TipoSenha.Cadastro) = False Then Exit Sub

        Dim Exercicio As New Exercicios(DLLSessao)

        ' The media list and the removal list go with the record, so file inserts, metadata
        ' changes and deletions are saved together with it.
        dados.Midia = _arquivos
        dados.ListaExcluir = _listaExcluir

        Dim Resultado As Exercicios.ResultadoGravacaoExercicio
        If _exercicioId = 0 Then
            Resultado = Exercicio.IncluirExercicio(dados)
        Else
            Resultado = Exercicio.AlterarExercicio(_exercicioId, dados)
        End If

        Select Case Resultado

            Case Exercicios.ResultadoGravacaoExercicio.DescricaoCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Descrição") & "' " &
                       DLLSessao.TraduzPalavra("contém caracteres inválidos") & ControlChars.Cr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)

                Me.Invoke(New MethodInvoker(Sub() txtDESCRICAO.Focus()))

            Case Exercicios.ResultadoGravacaoExercicio.NomeVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Nome"), MsgBoxStyle.Exclamation)
                Me.Invoke(New MethodInvoker(Sub() txtNOME.Focus()))

            Case Exercicios.ResultadoGravacaoExercicio.NomeCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Nome") & "' " &
                       DLLSessao.TraduzPalavra("contém caracteres inválidos") & ControlChars.Cr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                Me.Invoke(New MethodInvoker(Sub() txtNOME.Focus()))

            Case Exercicios.ResultadoGravacaoExercicio.NomeJaExiste
                MsgBox(DLLSessao.TraduzPalavra("Já existe um") & " '" & DLLSessao.TraduzPalavra("Exercício") & "' " &
                       DLLSessao.TraduzPalavra("cadastrado com este Nome"), MsgBoxStyle.Exclamation)

                Me.Invoke(New MethodInvoker(Sub() txtNOME.Focus()))

            Case Exercicios.ResultadoGravacaoExercicio.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)

            Case Exercicios.ResultadoGravacaoExercicio.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)

            Case Exercicios.ResultadoGravacaoExercicio.NomeArquivoCaracteresInvalidos
                ' Shows the name of the first file for which TestaAntiSQLInjection returns True.
                Dim classConsulta As New Consultas(DLLSessao)

                MessageBox.Show(DLLSessao.TraduzPalavra("O nome do Arquivo ") & """" & _
                                _arquivos.Find(Function(x) classConsulta.TestaAntiSQLInjection(x.Nome)).Nome & """ " & _
                                DLLSessao.TraduzPalavra("contém caracteres inválidos") & ControlChars.Cr & _
                                MsgCaracteresInvalidos(), _
                                Application.ProductName, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)

            ' On success the parent form's grid is refreshed and this form closes, both on the UI
            ' thread.
            Case Exercicios.ResultadoGravacaoExercicio.OK
                Me.Invoke(New MethodInvoker(Sub()
                                                frmEXERCICIOS.AtualizaGrade()
                                                Me.Close()
                                            End Sub))

        End Select

    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        pnlPROCESSANDO.Visible = True

        ' The record is built here on the UI thread, then handed by value to EnviaDados on a
        ' worker thread, with the same DoEvents polling as CarregaDados.
        Dim entidade As New Exercicios.stExercicio
        MontaEstrutura(entidade)

        Dim Chamada As New EnviaDadosDelegate(AddressOf EnviaDados)
        Dim Call_back As IAsyncResult = Chamada.BeginInvoke(entidade, Nothing, Nothing)

        While Not Call_back.IsCompleted
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While

        pnlPROCESSANDO.Visible = False
    End Sub
#End Region

#Region "MÉTODOS DE CONTROLE DA TELA"
    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub frmEXERCICIOS_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AjustaTela()
        EncheCombos()
    End Sub

    Private Sub AjustaTela()
        Me.Location = New System.Drawing.Point(20, 20)

        ' Both overlay panels are centred once here; they are later shown and hidden as pop-ups
        ' over the form.
        CentralizaObjeto(pnlTIPOARQUIVO, Me)
        CentralizaObjeto(pnlPROCESSANDO, Me)

        DLLSessao.TraduzTela(Me, ToolTip)
        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Exercícios")

        Dim Entidade As New RestricoesCadastros(DLLSessao)
        _listaExcluir = New List(Of Integer)
    End Sub

    ''' <summary>
    ''' Opens the panel where the user chooses photo or video before btnOK opens the file dialog.
    ''' </summary>
    Private Sub btnADD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnADD.Click
        pnlTIPOARQUIVO.Visible = True
        pnlTIPOARQUIVO.BringToFront()
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFECHAR.Click
        pnlTIPOARQUIVO.Visible = False
    End Sub

    ''' <summary>
    ''' The media type comes from the radio button and sets both the dialog filter and the Tipo
    ''' stored for every file picked in this pass.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Dim dialog As New OpenFileDialog
        Dim tipo As Exercicios.TipoMidia = 0

        If _arquivos Is Nothing Then
            _arquivos = New List(Of Exercicios.stMidia)
        End If

        With dialog
            .Multiselect = True
            .Title = DLLSessao.TraduzPalavra("Selecione arquivos") & "..."
        End With

        If optFOTO.Checked = True Then
            dialog.Filter = DLLSessao.TraduzPalavra("Arquivos de imagem") & " (*.gif; *.jpg; *.jpeg; *.bmp; *.wmf; *.png)|*.gif; *.jpg; *.jpeg; *.bmp; *.wmf; *.png"
            tipo = Exercicios.TipoMidia.Foto
        Else
            dialog.Filter = DLLSessao.TraduzPalavra("Arquivos de vídeo") & " (*.avi; *.wmv; *.mpg; *.mpeg; *.mov; *.vob)|*.avi; *.wmv; *.mpg; *.mpeg; *.mov; *.vob"
            tipo = Exercicios.TipoMidia.Video
        End If

        If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            pnlTIPOARQUIVO.Visible = False
            pnlPROCESSANDO.Visible = True

            Dim Chamada As New AdicionaArquivoDelegate(AddressOf AdicionaArquivo)
            ' The file names and type go to AdicionaArquivo on a worker thread while the
            ' processing panel shows.
            Dim Call_back As IAsyncResult = Chamada.BeginInvoke(dialog.FileNames, tipo, Nothing, Nothing)

            While Not (Call_back.IsCompleted)
                Application.DoEvents()

                Threading.Thread.Sleep(50)
            End While

            pnlPROCESSANDO.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' If any chosen name already exists in the list, nothing from this selection is added;
    ''' otherwise each file up to 150 MB is read whole into memory and appended.
    ''' </summary>
    Private Sub AdicionaArquivo(ByVal arquivos() As String, ByVal tipo As Exercicios.TipoMidia)
        For i = 0 To arquivos.Length - 1
            If _arquivos.Exists(Function(x) x.Nome = Path.GetFileName(arquivos(i))) Then
                MessageBox.Show(DLLSessao.TraduzPalavra("Já existe um arquivo") & " """ & Path.GetFileName(arquivos(i)) & """ " & DLLSessao.TraduzPalavra("com este nome"), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Next

        Dim objeto As New Exercicios.stMidia

        For i = 0 To arquivos.Length - 1
            Dim fstream As New IO.FileStream(arquivos(i), FileMode.Open, FileAccess.Read)
            Dim reader As New BinaryReader(fstream)

            ' Larger files are skipped with a message while the rest of the selection is still
            ' added.
            If (fstream.Length / 1024 / 1024) > 150 Then
                MessageBox.Show(DLLSessao.TraduzPalavra("O arquivo") & """" & Path.GetFileName(arquivos(i)) & """" & DLLSessao.TraduzPalavra("selecionado excede o tamanho limite. Selecione arquivos de até 150MB."), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                objeto.Acao = Exercicios.AcaoArquivo.Incluir
                objeto.Nome = Path.GetFileName(arquivos(i))
                objeto.Dados = reader.ReadBytes(fstream.Length)
                objeto.Tipo = tipo
                ' New files go to the end: with three files already listed, the next one gets
                ' Ordem 4, keeping Ordem equal to list position plus one.
                objeto.Ordem = _arquivos.Count + 1

                _arquivos.Add(objeto)
            End If
            reader.Close()
        Next

        ' Rebuilds the thumbnails so the added files appear; this runs on the worker thread, and
        ' CarregaArquivos marshals its control work.
        CarregaArquivos()
    End Sub

    ''' <summary>
    ''' e.Label is Nothing when the edit ends without a change; the label holds only the base name,
    ''' because the view shows names without their extension.
    ''' </summary>
    Private Sub lstIMAGENS_AfterLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lstIMAGENS.AfterLabelEdit
        If Not (e.Label Is Nothing) Then
            Dim Arquivo As Exercicios.stMidia
            Dim invalidas As Char() = IO.Path.GetInvalidFileNameChars
            Dim nome As String

            nome = e.Label

            Dim indiceSelecionado = lstIMAGENS.SelectedIndices(0)

            ' The edited item is found by its Ordem, relying on item index i matching Ordem i + 1.
            Dim indexMidia = _arquivos.FindIndex(Function(x) x.Ordem = lstIMAGENS.SelectedIndices(0) + 1)

            Arquivo = _arquivos(indexMidia)

            ' Each rejection cancels the edit and reopens it, so the user stays in the label until
            ' a valid name is entered or the edit is abandoned.
            If nome.Trim() = String.Empty Then
                MessageBox.Show(DLLSessao.TraduzPalavra("Digite um nome de arquivo"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                e.CancelEdit = True

                lstIMAGENS.Items.Item(indiceSelecionado).BeginEdit()

                Exit Sub
            End If

            If (nome.IndexOfAny(invalidas) <> -1) Then
                MessageBox.Show(DLLSessao.TraduzPalavra("Os nomes de arquivo não podem conter nenhum dos seguintes caracteres: \ / : * ? "" < > |"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                e.CancelEdit = True

                lstIMAGENS.Items.Item(indiceSelecionado).BeginEdit()

                Exit Sub
            End If

            ' The check compares full names, extension included, and skips the file being renamed,
            ' so keeping the same name is allowed.
            For i = 0 To _arquivos.Count - 1
                If Not (i = indexMidia) Then
                    If _arquivos(i).Nome = nome & Path.GetExtension(Arquivo.Nome) Then
                        MessageBox.Show(DLLSessao.TraduzPalavra("Já existe um arquivo") & " """ & _arquivos(i).Nome & """ " & DLLSessao.TraduzPalavra("com este nome"), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                        e.CancelEdit = True

                        lstIMAGENS.Items.Item(indiceSelecionado).BeginEdit()

                        Exit Sub
                    End If
                End If
            Next

            Dim temp As String
            temp = e.Label & Path.GetExtension(Arquivo.Nome)

            ' The full name is capped at 255 characters: with a .jpg extension, a too-long base is
            ' cut to 251 characters.
            If temp.Length >= 255 Then
                nome = nome.Substring(0, 255 - Path.GetExtension(Arquivo.Nome).Length)
            End If

            Arquivo.Nome = nome & Path.GetExtension(Arquivo.Nome)

            ' Only a file already stored for an existing exercise is marked AlteraMeta; a file
            ' still pending insertion stays Incluir.
            If Me._exercicioId > 0 And Arquivo.Acao <> Exercicios.AcaoArquivo.Incluir Then Arquivo.Acao = Exercicios.AcaoArquivo.AlteraMeta

            ' The changed copy is written back to the list at its index.
            _arquivos(indexMidia) = Arquivo


        End If


    End Sub

    ''' <summary>
    ''' Writes the selected media to a new temporary file with its original extension and opens it
    ''' with Process.Start.
    ''' </summary>
    Private Sub lstIMAGENS_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstIMAGENS.DoubleClick
        If lstIMAGENS.SelectedIndices(0) > -1 Then
            Dim DLL As New Exercicios(DLLSessao)
            Dim Arquivo As Exercicios.stMidia

            Dim stream As MemoryStream
            Dim nomeArquivo As String
            Dim bitmap As Bitmap
            Dim fstream As FileStream

            Cursor.Current = Cursors.WaitCursor

            Arquivo = _arquivos.Find(Function(x) x.Ordem = lstIMAGENS.SelectedIndices(0) + 1)

            ' Bytes not in memory are fetched by Id through RetornaBytesArquivo before writing.
            If (Arquivo.Dados Is Nothing) Then
                Arquivo.Dados = DLL.RetornaBytesArquivo(Arquivo.Id)
            End If

            stream = New MemoryStream(Arquivo.Dados)
            ' GetTempFileName gives a unique base name; the media's own extension is added so the
            ' right program opens the file.
            nomeArquivo = Path.GetTempPath() & Path.GetFileNameWithoutExtension(Path.GetTempFileName()) & Path.GetExtension(Arquivo.Nome)

            If (Arquivo.Tipo = Exercicios.TipoMidia.Foto) Then
                bitmap = New Bitmap(stream)
                ' Photos are written through Bitmap.Save, while videos are copied byte by byte
                ' from the memory stream.
                bitmap.Save(nomeArquivo)
            Else
                fstream = New FileStream(nomeArquivo, FileMode.Create, FileAccess.ReadWrite)

                Try
                    Dim dado As Integer

                    While True
                        dado = stream.ReadByte

                        If dado = -1 Then Exit While

                        fstream.WriteByte(dado)
                    End While

                    fstream.Close()
                Finally
                    If (fstream IsNot Nothing) Then
                        fstream.Dispose()
                    End If
                End Try
            End If

            Cursor.Current = Cursors.Default

            Try
                ' A failure to open the file is logged with GravaErro and not shown to the user.
                Process.Start(nomeArquivo)
            Catch ex As Exception
                GravaErro(ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' F2 starts a rename, Delete runs the removal with its confirmation, and Enter opens the file
    ''' as a double-click does; nothing happens without a selection.
    ''' </summary>
    Private Sub lstIMAGENS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstIMAGENS.KeyDown
        If lstIMAGENS.SelectedIndices.Count = 0 Then Exit Sub

        If e.KeyCode = Keys.F2 Then
            lstIMAGENS.Items.Item(lstIMAGENS.SelectedIndices(0)).BeginEdit()
        End If

        If e.KeyCode = Keys.Delete Then
            btnREM_Click(sender, Nothing)
        End If

        If e.KeyCode = Keys.Return Then
            lstIMAGENS_DoubleClick(sender, Nothing)
        End If

    End Sub

    Private Sub btnREM_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnREM.Click
        If lstIMAGENS.SelectedItems.Count < 1 Then Exit Sub

        If MessageBox.Show(DLLSessao.TraduzPalavra("Tem certeza que deseja excluir o(s) arquivo(s) selecionado(s)?"), Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim collection As ListView.SelectedListViewItemCollection

            collection = lstIMAGENS.SelectedItems

            ' Ordem values are not renumbered inside this loop, so each selected index + 1 still
            ' finds its original media even after earlier removals.
            For i = 0 To lstIMAGENS.SelectedIndices.Count - 1
                Dim mid As Integer

                mid = _arquivos.FindIndex(Function(x) x.Ordem = lstIMAGENS.SelectedIndices(i) + 1)

                ' The Id is recorded before the entry is removed, so the save can delete the
                ' stored file.
                _listaExcluir.Add(_arquivos(mid).Id)
                _arquivos.Remove(_arquivos.Find(Function(x) x.Ordem = lstIMAGENS.SelectedIndices(i) + 1))
            Next

            For Each sel In collection
                lstIMAGENS.Items.Remove(sel)
            Next
        End If

        ' Renumbers the remaining files without gaps, restoring the index-to-Ordem match.
        RefazOrdem()

    End Sub

    ''' <summary>
    ''' Sorts _arquivos by Ordem and renumbers from 1: after removing the file with Ordem 2 from 1,
    ''' 2, 3, 4, the others become 1, 2, 3.
    ''' </summary>
    Private Sub RefazOrdem()
        Dim arq As New Exercicios.stMidia

        _arquivos.Sort(Function(x, y)
                           If x.Ordem < y.Ordem Then Return -1
                           Return 1
                       End Function)

        For i As Integer = 0 To _arquivos.Count - 1
            arq = _arquivos(i)

            arq.Ordem = i + 1
            ' Every item is marked Incluir for a new exercise (_exercicioId = 0) and Alterar for
            ' an existing one, except a file added since, which stays Incluir to be inserted.
            arq.Acao = If(Me._exercicioId = 0 Or arq.Acao = Exercicios.AcaoArquivo.Incluir, Exercicios.AcaoArquivo.Incluir, Exercicios.AcaoArquivo.AlteraMeta)

            _arquivos(i) = arq
        Next

    End Sub

    Private Sub btnORDEMESQ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnORDEMESQ.Click
        If lstIMAGENS.SelectedItems.Count > 0 Then
            AlteraOrdem(lstIMAGENS.SelectedIndices(0), OrdemSentido.Esquerda)
        End If
    End Sub

    ''' <summary>
    ''' Swaps the selected media with its neighbour, both in Ordem and in list position, then
    ''' rebuilds the view and moves the selection with the item.
    ''' </summary>
    Private Sub AlteraOrdem(ByVal indiceLista As Integer, ByVal sentido As OrdemSentido)
        ' The first item cannot move left and the last cannot move right.
        If indiceLista = 0 And sentido = OrdemSentido.Esquerda Then Exit Sub
        If indiceLista = _arquivos.Count - 1 And sentido = OrdemSentido.Direita Then Exit Sub

        ' indice1 is the selected media's Ordem and indice2 is its neighbour's; moving list index
        ' 2 left gives indice1 = 3 and indice2 = 2.
        Dim indice1 As Integer = indiceLista + 1
        Dim indice2 As Integer = indice1 + If(sentido = OrdemSentido.Esquerda, -1, 1)
        Dim midia1, midia2 As Exercicios.stMidia

        midia1 = _arquivos.Find(Function(x) x.Ordem = indice1)
        midia2 = _arquivos.Find(Function(x) x.Ordem = indice2)

        ' In that example, midia1 goes from Ordem 3 to 2 and midia2 from 2 to 3.
        If (sentido = OrdemSentido.Esquerda) Then
            midia1.Ordem -= 1
            midia2.Ordem += 1
        Else
            midia1.Ordem += 1
            midia2.Ordem -= 1
        End If

        If (Me._exercicioId > 0 And midia1.Acao <> Exercicios.AcaoArquivo.Incluir) Then midia1.Acao = Exercicios.AcaoArquivo.AlteraMeta
        If (Me._exercicioId > 0 And midia2.Acao <> Exercicios.AcaoArquivo.Incluir) Then midia2.Acao = Exercicios.AcaoArquivo.AlteraMeta

        ' Each media is stored at position Ordem - 1, so list order and Ordem stay in step without
        ' a re-sort.
        _arquivos(indice1 - 1) = midia2
        _arquivos(indice2 - 1) = midia1

        ' The rebuild clears the selection state, so the moved item is reselected at its new index
        ' and focus returns to the list.
        CarregaArquivos()

        lstIMAGENS.Items(indiceLista).Selected = False

        lstIMAGENS.Items(If(sentido = OrdemSentido.Esquerda, indiceLista - 1, indiceLista + 1)).Selected = True
        lstIMAGENS.Focus()
    End Sub

    Private Sub btnORDEMDIR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnORDEMDIR.Click
        If lstIMAGENS.SelectedItems.Count > 0 Then
            AlteraOrdem(lstIMAGENS.SelectedIndices(0), OrdemSentido.Direita)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Focus is set on Shown, after the form is visible, so the cursor starts in the name field.
    ''' </summary>
    Private Sub frmEXERCICIOS_DADOS_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtNOME.Focus()
    End Sub
End Class
