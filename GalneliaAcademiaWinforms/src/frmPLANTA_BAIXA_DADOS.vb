''' <summary>
''' Shows a floor plan in a scrollable panel and lets the user place, drag, configure and delete
''' 32-pixel equipment and camera icons on it, then saves the plan and its items. CarregaDados fills
''' the form from a stored plan, and the Adiciona methods append icons to the two growable arrays.
''' The mouse handlers move icons and pan the view, sharing the last-clicked icon in ctrl. The
''' property panels edit the config of the array entry whose index is kept in their Tag. EnviaDados
''' writes the plan, deletes all its stored items and re-inserts every entry not flagged as deleted.
''' </summary>
Public Class frmPLANTA_BAIXA_DADOS

    ''' <summary>
    ''' Grows by one entry per added equipment. Deleted entries stay in place and are only flagged,
    ''' so array indexes and icon names stay stable.
    ''' </summary>
    Dim liEQUIPS() As sPL_EQUIP
    Dim liCAMERAS() As sPL_CAMERA
    ''' <summary>
    ''' Zero means a new plan: EnviaDados inserts it instead of altering it.
    ''' </summary>
    Dim PlantaID As Integer
    ''' <summary>
    ''' Screen cursor position when a drag on the empty plan starts, used by MouseUp to pan the
    ''' view.
    ''' </summary>
    Dim pos_x As Integer
    Dim pos_y As Integer
    ''' <summary>
    ''' Icon last pressed with either button, shared by the drag handlers and the popup menu
    ''' actions.
    ''' </summary>
    Dim ctrl As Control
    ''' <summary>
    ''' Screen cursor position and icon location at the moment of the press; DragOver adds the
    ''' cursor's movement to the saved location.
    ''' </summary>
    Dim ult_x As Integer
    Dim ult_y As Integer
    Dim ult_left As Integer
    Dim ult_top As Integer
    ''' <summary>
    ''' Passed to AlterarPlantaBaixa to say whether a new image file was chosen.
    ''' </summary>
    Dim mudouImagem As Boolean


#Region "Ações de Mouse sobre o elemento de planta baixa"

    Private Sub Icone_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Screen coordinates are saved because DragOver receives its positions in screen
            ' coordinates too.
            Me.ult_x = Cursor.Position.X
            Me.ult_y = Cursor.Position.Y
            ctrl = sender
            ult_left = ctrl.Left
            ult_top = ctrl.Top
            ' DoDragDrop blocks until the drag ends; while it runs, pnlPLANTA_DragOver moves the
            ' icon.
            ctrl.DoDragDrop(ctrl, DragDropEffects.Move)
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            ctrl = sender
            ' The menu actions act on ctrl, so it must be set before the menu opens.
            PopupMenu.Show(ctrl, New Point(e.X, e.Y))
        End If
    End Sub


    Private Sub pnlPLANTA_BackgroundImageChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlPLANTA.BackgroundImageChanged
        If Me.pnlPLANTA.BackgroundImage IsNot Nothing Then
            ' Sizes the panel to the image in pixels, so the icon coordinates stored for the plan
            ' are image pixels.
            Me.pnlPLANTA.Size = New Size(Me.pnlPLANTA.BackgroundImage.Width, Me.pnlPLANTA.BackgroundImage.Height)
            Me.pnlPLANTA.Visible = True
        Else
            Me.pnlPLANTA.Visible = False
        End If
    End Sub

    Private Sub pnlPLANTA_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pnlPLANTA.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub pnlPLANTA_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pnlPLANTA.DragOver
        Dim novo_x As Integer
        Dim novo_y As Integer
        ' Example: icon at Left 100 pressed with the cursor at screen X 500; at X 520 the icon
        ' moves to 120.
        novo_x = Me.ult_left + (e.X - Me.ult_x)
        novo_y = Me.ult_top + (e.Y - Me.ult_y)
        ctrl.Location = New Point(novo_x, novo_y)
        ' Lets the panel repaint while DoDragDrop's loop is running.
        Application.DoEvents()
    End Sub

    Private Sub pnlPLANTA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlPLANTA.MouseDown
        pos_x = Cursor.Position.X
        pos_y = Cursor.Position.Y
        Me.pnlPLANTA.Cursor = Cursors.NoMove2D
    End Sub

    Private Sub pnlPLANTA_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlPLANTA.MouseUp
        Dim pont As Point
        pont = Me.pnlSCROLL.AutoScrollPosition
        ' AutoScrollPosition reads back negative but is set with positive values, hence the sign
        ' flip. Example: scrolled 200 right (read as -200) and cursor dragged 50 left gives 250,
        ' so the content follows the drag.
        pont.X = (pont.X * -1) + (pos_x - Cursor.Position.X)
        pont.Y = (pont.Y * -1) + (pos_y - Cursor.Position.Y)
        Me.pnlSCROLL.AutoScrollPosition = pont

        Me.pnlPLANTA.Cursor = Cursors.Default
    End Sub

#End Region

#Region "Carrega Planta Baixa"

    ''' <summary>
    ''' Loads the plan with this ID. If it is not found, nothing changes, PlantaID stays as it was,
    ''' and a later save inserts a new plan.
    ''' </summary>
    Public Sub CarregaDados(ByVal ID As Integer)

        Me.pnlCONFIG_PLANTA.Visible = False

        Dim objPLANTA As New Comum.PlantasBaixas(DLLSessao)
        Dim dadosPLANTA As New Comum.PlantasBaixas.stuPLANTABAIXA
        Dim liITENS() As Comum.PlantasBaixas.stuITEM_PLANTA
        Dim cont As Integer

        If objPLANTA.LocalizarPlantaBaixa(ID, dadosPLANTA) Then

            ' Hidden while the image and icons are rebuilt, so the user does not see each step.
            Me.pnlSCROLL.Visible = False
            Application.DoEvents()

            Me.lblNOME.Text = dadosPLANTA.Nome
            Me.pnlPLANTA.BackColor = dadosPLANTA.CorFundo
            Me.pnlSCROLL.BackColor = dadosPLANTA.CorFundo
            Me.pnlPLANTA.BackgroundImage = dadosPLANTA.ImagemPlanta
            Me.cmbTIPO_IMAGEM.SelectedIndex = dadosPLANTA.TamanhoImagem

            liITENS = objPLANTA.RetornaItensPlantaBaixa(dadosPLANTA.ID)
            For cont = 0 To liITENS.Length - 1
                If liITENS(cont).Tipo = Comum.PlantasBaixas.TipoItemPlantaBaixa.EquipamentoAcesso Then
                    ' AdicionaEquipamento appends, so the new entry is the last index, which the
                    ' next lines fill.
                    AdicionaEquipamento(liITENS(cont).Localizacao)
                    Dim i As Integer = liEQUIPS.Length - 1
                    liEQUIPS(i).config = objPLANTA.RetornaConfigEquipamento(liITENS(cont).Config)
                    ' The catraca flag picks the icon and is recomputed the same way when the
                    ' equipment is changed in cmdEQUIP_OK_Click.
                    liEQUIPS(i).catraca = Comum.Equipamentos.ECatraca(DLLSessao, liEQUIPS(i).config.EquipamentoID)
                    If liEQUIPS(i).catraca Then
                        liEQUIPS(i).controle.BackgroundImage = My.Resources.iCATRACA
                    Else
                        liEQUIPS(i).controle.BackgroundImage = My.Resources.iEQUIPS
                    End If
                ElseIf liITENS(cont).Tipo = Comum.PlantasBaixas.TipoItemPlantaBaixa.Camera Then
                    AdicionaCamera(liITENS(cont).Localizacao)
                    Dim i As Integer = liCAMERAS.Length - 1
                    liCAMERAS(i).config = objPLANTA.RetornaConfigCamera(liITENS(cont).Config)
                End If
            Next

            ' Set only after a successful load, so a save alters this record.
            Me.PlantaID = ID
            Me.pnlSCROLL.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Appends an entry and creates its icon at Local, in plan coordinates. The name "equip" plus
    ''' the new array length, for example equip1 for the first, is how ProcEquipamento finds the
    ''' entry again. It stays unique because the array never shrinks.
    ''' </summary>
    Private Sub AdicionaEquipamento(ByVal Local As Point)

        If liEQUIPS Is Nothing Then
            Array.Resize(liEQUIPS, 1)
        Else
            Array.Resize(liEQUIPS, liEQUIPS.Length + 1)
        End If
        liEQUIPS(liEQUIPS.Length - 1).controle = New Panel

        With liEQUIPS(liEQUIPS.Length - 1).controle
            .Name = "equip" & liEQUIPS.Length.ToString
            .Parent = Me.pnlPLANTA
            .Location = Local
            .Size = New Size(32, 32)
            .BackColor = Color.Transparent
            .BorderStyle = BorderStyle.None
            .BackgroundImage = My.Resources.iEQUIPS
            .BackgroundImageLayout = ImageLayout.None
            ' Keeps the icon above the background and any earlier icons, and the handler lets it
            ' be dragged or opened with the menu.
            .BringToFront()
            AddHandler .MouseDown, AddressOf Icone_MouseDown
        End With

    End Sub

    ''' <summary>
    ''' Same as AdicionaEquipamento but for cameras: the name is "camera" plus the array length, and
    ''' ProcCamera looks the entry up by that name.
    ''' </summary>
    Private Sub AdicionaCamera(ByVal Local As Point)

        If liCAMERAS Is Nothing Then
            Array.Resize(liCAMERAS, 1)
        Else
            Array.Resize(liCAMERAS, liCAMERAS.Length + 1)
        End If
        liCAMERAS(liCAMERAS.Length - 1).controle = New Panel

        With liCAMERAS(liCAMERAS.Length - 1).controle
            .Name = "camera" & liCAMERAS.Length.ToString
            .Parent = Me.pnlPLANTA
            .Location = Local
            .Size = New Size(32, 32)
            .BackColor = Color.Transparent
            .BorderStyle = BorderStyle.None
            .BackgroundImage = My.Resources.iCAMERA
            .BackgroundImageLayout = ImageLayout.None
            .BringToFront()
            AddHandler .MouseDown, AddressOf Icone_MouseDown
        End With
    End Sub

#End Region

    Private Sub frmPLANTA_BAIXA_DADOS_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Drops the plan image and the icon arrays and forces a collection, so large plan images
        ' are released when the form closes.
        Me.pnlPLANTA.BackgroundImage = Nothing
        liEQUIPS = Nothing
        liCAMERAS = Nothing
        GC.Collect()
    End Sub

    Private Sub frmPLANTA_BAIXA_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SQL As String
        Dim objCONSULTAS As Comum.Consultas
        Dim objUSUARIOS As Comum.Usuarios

        With Me.cmbTIPO_IMAGEM
            .Items.Clear()
            .Items.Add("Proporcional à tela")
            .Items.Add("Tamanho exato da imagem")
            ' Index 1, exact image size, is fixed; the choice is disabled and is only saved as it
            ' stands.
            .SelectedIndex = 1
            .Enabled = False
        End With

        lblNOME.Text = ""

        With Me.cmbSENTIDOS
            .Items.Clear()
            .Items.Add("Ambos os sentidos")
            .Items.Add("Somente entrada")
            .Items.Add("Somente saída")
            .SelectedIndex = 0
        End With

        objUSUARIOS = New Comum.Usuarios(DLLSessao)
        objCONSULTAS = New Comum.Consultas(DLLSessao)

        With Me.cmbEQUIPAMENTO
            ' The restriction text is placed directly after "where id in", so it must already be a
            ' bracketed ID list. An empty result lists all equipment.
            SQL = objUSUARIOS.RetornaRestricoesEquipamentos(DLLSessao.DadosUsuario.ID)
            If SQL <> "" Then SQL = " where id in " & SQL
            .DataSource = objCONSULTAS.RetornaTabela("SELECT ID, DESCRICAO FROM EQUIPAMENTOS" & SQL & " ORDER BY DESCRICAO", 0, False)
            .DisplayMember = "descricao"
            .ValueMember = "id"
        End With

        With Me.cmbCAMERA
            .DataSource = objCONSULTAS.RetornaTabela("SELECT ID, DESCRICAO FROM CAMERAS ORDER BY DESCRICAO", 0, False)
            .DisplayMember = "descricao"
            .ValueMember = "id"
        End With

        ' Opens the plan settings panel right away, filled from the still-empty plan. CarregaDados
        ' hides it again if it runs for an existing plan.
        btnCONFIG_Click(Nothing, Nothing)

        Me.pnlPLANTA.BringToFront()

    End Sub

#Region "Menu Propriedades (Equipamentos e Câmeras)"

    Private Sub mnu1APAGAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu1APAGAR.Click
        Dim i As Integer
        ' The icon is disposed, but its name can still be read below to find its entry.
        Me.ctrl.Dispose()
        If ctrl.Name.StartsWith("equip") Then
            i = ProcEquipamento(ctrl.Name)
            If i <> -1 Then
                ' The entry is flagged rather than removed, so other indexes and names do not
                ' shift. EnviaDados skips flagged entries.
                liEQUIPS(i).apagado = True
                liEQUIPS(i).controle = Nothing
            End If
        ElseIf ctrl.Name.StartsWith("camera") Then
            i = ProcCamera(ctrl.Name)
            If i <> -1 Then
                liCAMERAS(i).apagado = True
                liCAMERAS(i).controle = Nothing
            End If
        End If

    End Sub

    Private Sub mnu1PROPRIEDADES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu1PROPRIEDADES.Click
        Dim i As Integer
        If ctrl.Name.StartsWith("equip") Then
            i = ProcEquipamento(ctrl.Name)
            If i = -1 Then Exit Sub

            With liEQUIPS(i)
                ' Selects the saved equipment in the combo by its ID text.
                Procura_Item_Combo(Me.cmbEQUIPAMENTO, .config.EquipamentoID.ToString)


                ' A count of 0 means the option is off. Its handler then clears the text box,
                ' which makes the OK handler store 0 again.
                If .config.QuantidadeExibirAcessos = 0 Then
                    Me.chkN_ACESSOS.Checked = False
                Else
                    Me.chkN_ACESSOS.Checked = True
                    Me.txtN_ACESSOS.Text = .config.QuantidadeExibirAcessos.ToString
                End If
                ' Called directly because setting Checked to the value it already has does not
                ' raise the event, and the text box state must still be synced.
                Me.chkN_ACESSOS_CheckedChanged(Nothing, Nothing)

                If .config.AvisoAcesso Is Nothing OrElse .config.AvisoAcesso.Length = 0 Then
                    Me.chkEQUIP_AVISO.Checked = False
                Else
                    Me.chkEQUIP_AVISO.Checked = True
                    Me.txtEQUIP_AVISO.Text = .config.AvisoAcesso
                End If
                Me.chkEQUIP_AVISO_CheckedChanged(Nothing, Nothing)

                ' ExibirSentido is the index of the direction combo, 0 to 2, in the order the
                ' items were added in Load.
                Me.cmbSENTIDOS.SelectedIndex = .config.ExibirSentido
                ' The index is kept in Tag so cmdEQUIP_OK_Click knows which entry to update.
                Me.pnlEQUIP_CONFIG.Tag = i
                Me.pnlEQUIP_CONFIG.Visible = True
            End With
        ElseIf ctrl.Name.StartsWith("camera") Then
            i = ProcCamera(ctrl.Name)
            If i = -1 Then Exit Sub

            With liCAMERAS(i)
                Procura_Item_Combo(Me.cmbCAMERA, .config.CameraID.ToString)
                ' The index in Tag tells cmdCAMERA_CONCLUIR_Click which entry to update.
                Me.pnlCAMERA_CONFIG.Tag = i
                Me.pnlCAMERA_CONFIG.Visible = True
            End With
        End If

    End Sub

#End Region

#Region "Adiciona Equipamento e Câmera"

    Private Sub btnEQUIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEQUIP.Click
        AdicionaEquipamento(PosicaoCentral)
    End Sub

    ''' <summary>
    ''' Returns where a new 32x32 icon should go so it appears centered in the visible area. It uses
    ''' the smaller of the plan and viewport sizes, halves it, subtracts 16 for half the icon, and
    ''' adds the scroll offset when the plan is larger than the viewport. Example: plan width 800,
    ''' viewport 500, scrolled 100: 500/2 - 16 + 100 = 334.
    ''' </summary>
    Private Function PosicaoCentral() As Point
        Dim Ponto As Point
        Ponto = New Point

        If Me.pnlPLANTA.Width < Me.pnlSCROLL.Width Then
            Ponto.X = Me.pnlPLANTA.Width
        Else
            Ponto.X = Me.pnlSCROLL.Width
        End If
        ' The division gives a fraction, which is rounded back to an integer when assigned.
        Ponto.X = Ponto.X / 2
        Ponto.X = Ponto.X - 16

        If Me.pnlPLANTA.Height < Me.pnlSCROLL.Height Then
            Ponto.Y = Me.pnlPLANTA.Height
        Else
            Ponto.Y = Me.pnlSCROLL.Height
        End If
        Ponto.Y = Ponto.Y / 2
        Ponto.Y = Ponto.Y - 16

        If Me.pnlPLANTA.Width > Me.pnlSCROLL.Width Then
            ' AutoScrollPosition is negative when scrolled, so it is negated to add the offset.
            Ponto.X = Ponto.X + (Me.pnlSCROLL.AutoScrollPosition.X * -1)
        End If

        If Me.pnlPLANTA.Height > Me.pnlSCROLL.Height Then
            Ponto.Y = Ponto.Y + (Me.pnlSCROLL.AutoScrollPosition.Y * -1)

        End If

        Return Ponto

    End Function

#End Region

#Region "Configurar Planta Baixa"

    Private Sub btnPLANTA_COR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPLANTA_COR.Click
        Dim objCOLOR As New ColorDialog

        If objCOLOR.ShowDialog() = DialogResult.OK Then
            Me.pnlCOR_FUNDO.BackColor = objCOLOR.Color
        End If

    End Sub

    Private Sub btnPLANTA_IMAGEM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPLANTA_IMAGEM.Click
        Dim objDIALOG As New OpenFileDialog
        objDIALOG.Filter = "Imagens|*.bmp;*.jpg;*.gif;*.png|Todos os arquivos|*.*"
        If objDIALOG.ShowDialog() = DialogResult.OK Then
            Try
                Dim anterior As Image = Me.pnlPLANTA_FUNDO.BackgroundImage
                ' Reading all bytes into a memory stream leaves the file unlocked while the image
                ' is in use.
                Me.pnlPLANTA_FUNDO.BackgroundImage = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(objDIALOG.FileName)))
                ' The old preview image is disposed only if the plan panel is not still showing
                ' it; that one is replaced in btnPLANTA_CONCLUIR_Click.
                If anterior IsNot Nothing AndAlso anterior IsNot Me.pnlPLANTA.BackgroundImage Then anterior.Dispose()
                Me.mudouImagem = True
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Applies the edited image, color and name to the plan. Setting BackgroundImage resizes the
    ''' plan panel through its BackgroundImageChanged handler.
    ''' </summary>
    Private Sub btnPLANTA_CONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPLANTA_CONCLUIR.Click
        With Me.pnlPLANTA
            Me.pnlSCROLL.Visible = False
            Application.DoEvents()
            .BackgroundImage = Me.pnlPLANTA_FUNDO.BackgroundImage
            .BackColor = Me.pnlCOR_FUNDO.BackColor
            Me.pnlSCROLL.BackColor = Me.pnlCOR_FUNDO.BackColor
            Me.pnlSCROLL.Visible = True
        End With
        Me.lblNOME.Text = Me.txtNOME.Text

        Me.pnlCONFIG_PLANTA.Visible = False

    End Sub

    Private Sub frmPLANTA_BAIXA_DADOS_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        ' Keeps the three overlay panels centered whenever the form size changes.
        CentralizaObjeto(Me.pnlCONFIG_PLANTA, Me)
        CentralizaObjeto(Me.pnlEQUIP_CONFIG, Me)
        CentralizaObjeto(Me.pnlCAMERA_CONFIG, Me)
    End Sub


    ''' <summary>
    ''' Copies the current plan state into the edit controls. The SelectedIndex is saved in Tag so
    ''' cancelling can restore it.
    ''' </summary>
    Private Sub btnCONFIG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONFIG.Click

        Me.txtNOME.Text = Me.lblNOME.Text
        Me.pnlCOR_FUNDO.BackColor = Me.pnlPLANTA.BackColor
        Me.pnlPLANTA_FUNDO.BackgroundImage = Me.pnlPLANTA.BackgroundImage
        Me.cmbTIPO_IMAGEM.Tag = Me.cmbTIPO_IMAGEM.SelectedIndex
        Me.pnlCONFIG_PLANTA.Visible = True

    End Sub

    Private Sub btnPLANTA_CANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPLANTA_CANCELAR.Click
        Me.cmbTIPO_IMAGEM.SelectedIndex = Me.cmbTIPO_IMAGEM.Tag
        Me.pnlCONFIG_PLANTA.Visible = False

    End Sub

    Private Sub btnPLANTA_LIMPAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPLANTA_LIMPAR.Click
        Me.pnlPLANTA_FUNDO.BackgroundImage = Nothing
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes only after a successful save, and first refreshes the plan list on frmPLANTA_BAIXA.
    ''' On a validation failure the form stays open.
    ''' </summary>
    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        Cursor.Current = Cursors.WaitCursor
        If Me.EnviaDados = False Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If
        frmPLANTA_BAIXA.CarregaLista()
        Me.Close()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Saves the plan, then replaces its items. Any result not handled below, such as success, goes
    ''' on to the item step. A new plan's ID is looked up by name, which is unique because duplicate
    ''' names are rejected. The stored items are deleted first and every non-deleted icon is
    ''' re-inserted with its current location and config.
    ''' </summary>
    Private Function EnviaDados() As Boolean
        Dim Acao As Comum.PlantasBaixas.ResultadoGravacaoPlantasBaixas
        Dim i As Integer
        Dim objPLANTA As New Comum.PlantasBaixas(DLLSessao)
        Dim dadosPLANTA As New Comum.PlantasBaixas.stuPLANTABAIXA

        With dadosPLANTA
            .ID = Me.PlantaID
            .Nome = Me.lblNOME.Text
            .CorFundo = Me.pnlPLANTA.BackColor
            .TamanhoImagem = Me.cmbTIPO_IMAGEM.SelectedIndex
            .ImagemPlanta = Me.pnlPLANTA.BackgroundImage
        End With

        If Me.PlantaID = 0 Then
            Acao = objPLANTA.IncluirPlantaBaixa(dadosPLANTA)
        Else
            Acao = objPLANTA.AlterarPlantaBaixa(PlantaID, dadosPLANTA, mudouImagem)
        End If

        Select Case Acao
            Case Comum.PlantasBaixas.ResultadoGravacaoPlantasBaixas.NomeVazio
                MsgBox("Configure um nome para a planta baixa", MsgBoxStyle.Exclamation)
                ' Reopens the settings panel so the name can be corrected.
                btnCONFIG_Click(Nothing, Nothing)
                Return False

            Case Comum.PlantasBaixas.ResultadoGravacaoPlantasBaixas.NomeJaExistente
                MsgBox("Já existe uma planta cadastrada com este nome", MsgBoxStyle.Exclamation)
                btnCONFIG_Click(Nothing, Nothing)
                Return False

            Case Comum.PlantasBaixas.ResultadoGravacaoPlantasBaixas.NomeCaracsInvalidos
                MsgBox("O campo 'Nome' contém caracteres inválidos " & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                btnCONFIG_Click(Nothing, Nothing)
                Return False

            Case Comum.PlantasBaixas.ResultadoGravacaoPlantasBaixas.RegistroNaoEncontrado
                MsgBox("Registro não Encontrado", MsgBoxStyle.Exclamation)
                Return False

            Case Comum.PlantasBaixas.ResultadoGravacaoPlantasBaixas.UsuarioNaoEncontrado
                MsgBox("Usuário não Encontrado", MsgBoxStyle.Exclamation)
                Return False
        End Select

        If dadosPLANTA.ID = 0 Then
            dadosPLANTA.ID = objPLANTA.RetornaID(dadosPLANTA.Nome)
        End If
        objPLANTA.ApagarItensPlantaBaixa(dadosPLANTA.ID)

        If liEQUIPS IsNot Nothing Then
            Dim liNewITEM As Comum.PlantasBaixas.stuITEM_PLANTA
            For i = 0 To liEQUIPS.Length - 1
                If Not liEQUIPS(i).apagado Then
                    liNewITEM = New Comum.PlantasBaixas.stuITEM_PLANTA
                    liNewITEM.PlantaBaixaID = dadosPLANTA.ID
                    liNewITEM.Localizacao = liEQUIPS(i).controle.Location
                    liNewITEM.Tipo = Comum.PlantasBaixas.TipoItemPlantaBaixa.EquipamentoAcesso
                    liNewITEM.Config = objPLANTA.RetornaStringConfig(liEQUIPS(i).config)
                    objPLANTA.IncluiItensPlantaBaixa(liNewITEM)
                End If
            Next
        End If

        If liCAMERAS IsNot Nothing Then
            Dim liNewITEM As Comum.PlantasBaixas.stuITEM_PLANTA
            For i = 0 To liCAMERAS.Length - 1
                If Not liCAMERAS(i).apagado Then
                    liNewITEM = New Comum.PlantasBaixas.stuITEM_PLANTA
                    liNewITEM.PlantaBaixaID = dadosPLANTA.ID
                    liNewITEM.Localizacao = liCAMERAS(i).controle.Location
                    liNewITEM.Tipo = Comum.PlantasBaixas.TipoItemPlantaBaixa.Camera
                    liNewITEM.Config = objPLANTA.RetornaStringConfig(liCAMERAS(i).config)
                    objPLANTA.IncluiItensPlantaBaixa(liNewITEM)
                End If
            Next
        End If

        Return True

    End Function

#End Region

#Region "Funções Auxiliares"

    ''' <summary>
    ''' Unchecking clears the count, so Integer.TryParse in cmdEQUIP_OK_Click stores 0, which means
    ''' the option is off.
    ''' </summary>
    Private Sub chkN_ACESSOS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkN_ACESSOS.CheckedChanged
        If Me.chkN_ACESSOS.Checked Then
            Me.txtN_ACESSOS.Enabled = True
        Else
            Me.txtN_ACESSOS.Enabled = False
            Me.txtN_ACESSOS.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Linear search by icon name, returning -1 when not found. Flagged entries are skipped because
    ''' their controle is Nothing.
    ''' </summary>
    Private Function ProcEquipamento(ByVal nome As String) As Integer
        Dim i As Integer
        For i = 0 To liEQUIPS.Length - 1
            If Not liEQUIPS(i).apagado Then
                If liEQUIPS(i).controle.Name = nome Then Return i
            End If
        Next
        Return -1
    End Function
    Private Function ProcCamera(ByVal nome As String) As Integer
        Dim i As Integer
        For i = 0 To liCAMERAS.Length - 1
            If Not liCAMERAS(i).apagado Then
                If liCAMERAS(i).controle.Name = nome Then Return i
            End If
        Next
        Return -1
    End Function


#End Region

#Region "Configurar Equipamento"

    Private Sub cmdEQUIP_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEQUIP_OK.Click
        Dim i As Integer
        ' The index stored by mnu1PROPRIEDADES_Click for the entry being edited.
        i = Me.pnlEQUIP_CONFIG.Tag

        With liEQUIPS(i)
            ' With nothing selected, the previous equipment ID is kept.
            If Me.cmbEQUIPAMENTO.SelectedValue IsNot Nothing Then .config.EquipamentoID = Me.cmbEQUIPAMENTO.SelectedValue
            ' An empty or non-numeric text makes TryParse store 0.
            Integer.TryParse(Me.txtN_ACESSOS.Text, .config.QuantidadeExibirAcessos)
            .config.AvisoAcesso = Me.txtEQUIP_AVISO.Text
            .config.ExibirSentido = Me.cmbSENTIDOS.SelectedIndex
        End With
        ' The equipment may have changed, so the catraca flag and the icon are recomputed.
        liEQUIPS(i).catraca = Comum.Equipamentos.ECatraca(DLLSessao, liEQUIPS(i).config.EquipamentoID)
        If liEQUIPS(i).controle IsNot Nothing Then
            If liEQUIPS(i).catraca Then
                liEQUIPS(i).controle.BackgroundImage = My.Resources.iCATRACA
            Else
                liEQUIPS(i).controle.BackgroundImage = My.Resources.iEQUIPS
            End If
        End If

        Me.pnlEQUIP_CONFIG.Visible = False
    End Sub

    Private Sub cmdEQUIP_CANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEQUIP_CANCELAR.Click
        Me.pnlEQUIP_CONFIG.Visible = False
    End Sub

    ''' <summary>
    ''' Unchecking clears the warning text, so an empty text is saved. When the panel is reopened,
    ''' empty text shows as unchecked.
    ''' </summary>
    Private Sub chkEQUIP_AVISO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEQUIP_AVISO.CheckedChanged
        If chkEQUIP_AVISO.Checked Then
            Me.txtEQUIP_AVISO.Enabled = True
        Else
            Me.txtEQUIP_AVISO.Clear()
            Me.txtEQUIP_AVISO.Enabled = False
        End If
    End Sub


#End Region

#Region "Configurar Camera"

    Private Sub cmdINCLUIR_CAMERA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdINCLUIR_CAMERA.Click
        AdicionaCamera(PosicaoCentral)
    End Sub

    Private Sub cmdCAMERA_CONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCAMERA_CONCLUIR.Click
        Dim i As Integer
        ' A camera entry is saved only with a selected camera. The panel stays open until one is
        ' chosen or it is cancelled.
        If Me.cmbCAMERA.SelectedValue Is Nothing Then
            MsgBox("Selecione uma câmera corretamente", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        i = Me.pnlCAMERA_CONFIG.Tag
        liCAMERAS(i).config.CameraID = Me.cmbCAMERA.SelectedValue
        Me.pnlCAMERA_CONFIG.Visible = False
    End Sub

    Private Sub btnCAMERA_CANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCAMERA_CANCELAR.Click
        Me.pnlCAMERA_CONFIG.Visible = False
    End Sub


#End Region

End Class
