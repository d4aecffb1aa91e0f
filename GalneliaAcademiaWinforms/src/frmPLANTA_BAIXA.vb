' Shows floor plans as a row of tabs, draws each plan's access equipment and cameras as icons on a
' scrollable panel, and polls confirmed access events to list them beside each equipment.
' CarregaLista builds the tabs and list box from the database and loads the first plan through
' CarregaPlanta, which disposes the previous icons, rebuilds liEQUIPS and liCAMERAS and starts the
' poll timer when any equipment exists. Each tmrPOOL tick reads events newer than UltimoIDAcesso,
' appends lines to the per-equipment access lists and starts one worker thread per matched
' equipment, which swaps its icon and may open a notice through Invoke. The fechar_tela flag, set
' on closing, stops those threads from calling into the form, and icone_clicado carries the last
' clicked icon to the context-menu handlers.
Imports Galnelia.Comum
Imports System.Text

Public Class frmPLANTA_BAIXA
    ''' <summary>
    ''' Delegate types let the worker threads in GeraAvisoEquipamento marshal calls to ExibeAviso
    ''' and TrocaImagem onto the form's thread through Invoke.
    ''' </summary>
    Private Delegate Sub dlgEXIBE_AVISO(ByVal dados As Object)
    Private Delegate Sub dlgTROCA_IMAGEM(ByVal pic As Panel, ByVal imagem As Image)

    ''' <summary>
    ''' Tab PictureBoxes created by CarregaLista, one per plan, kept so they can be disposed and
    ''' recoloured; index i matches row i of the plan table.
    ''' </summary>
    Private liPLANTA_TABS As New List(Of PictureBox)

    ''' <summary>
    ''' Runs on the UI thread via Invoke; only a sPL_EQUIP argument opens the non-modal notice form
    ''' with the equipment id and its configured notice text, any other object is ignored.
    ''' </summary>
    Private Sub ExibeAviso(ByVal dados As Object)
        Dim Equip As sPL_EQUIP
        Dim frm As frmPLANTA_BAIXA_AVISO

        If dados.GetType Is GetType(sPL_EQUIP) Then
            Equip = CType(dados, sPL_EQUIP)

            frm = New frmPLANTA_BAIXA_AVISO
            frm.ExibirAviso(Equip.config.EquipamentoID, Equip.config.AvisoAcesso)
            frm.Show()
        End If
    End Sub

    ''' <summary>
    ''' Called through Invoke so the icon image changes on the thread that owns the panel.
    ''' </summary>
    Private Sub TrocaImagem(ByVal pic As Panel, ByVal imagem As Image)
        pic.BackgroundImage = imagem
    End Sub

    ''' <summary>
    ''' Rebuilds everything from the plans table: old tabs are disposed, the list box is rebound,
    ''' new tabs are created and the first plan is loaded; with no rows no plan is loaded and the
    ''' plan panel is hidden.
    ''' </summary>
    Public Sub CarregaLista()
        Dim tab_lista As DataTable
        Dim i As Integer
        Dim label As Label
        Dim pic As PictureBox

        Cursor.Current = Cursors.WaitCursor
        ' The timer stays off here; only CarregaPlanta turns it back on, so with no plans polling
        ' stops.
        tmrPOOL.Enabled = False

        'libera todos os itens abas
        For i = 0 To liPLANTA_TABS.Count - 1
            liPLANTA_TABS(i).Dispose()
        Next i

        liPLANTA_TABS.Clear()

        'carrega as plantas
        tab_lista = objCONSULTA.RetornaTabela("select id, nome from plantas_baixas", 0, False)

        With Me.lstPLANTAS
            .BeginUpdate()
            .DataSource = Nothing
            .DataSource = tab_lista
            .DisplayMember = "nome"
            .ValueMember = "id"
            .EndUpdate()

            ' SelectedIndex is set only when rows exist, since index 0 is out of range on an empty
            ' list.
            If tab_lista.Rows.Count <> 0 Then
                .SelectedIndex = 0
            End If
        End With

        'cria um item para cada planta
        For i = 0 To tab_lista.Rows.Count - 1
            pic = New PictureBox
            With pic
                .Name = "picTAB_PLANTA" & i.ToString
                If i = 0 Then
                    .BackgroundImage = My.Resources.planta_baixa_tab_ativo
                Else
                    .BackgroundImage = My.Resources.planta_baixa_tab_normal
                End If
                .BackgroundImageLayout = ImageLayout.None
                .Size = New Size(148, 27)
                ' Tabs are 148 px wide but placed 147 px apart, so neighbours overlap by one
                ' pixel; the third tab (i = 2) starts at x = 12 + 294 = 306.
                .Location = New Point(12 + (i * 147), 53)
                .Parent = Me
                ' The plan id in Tag is what picTAB_PLANTA_Click passes to CarregaPlanta.
                .Tag = tab_lista.Rows(i)("id")

                AddHandler .Click, AddressOf picTAB_PLANTA_Click
            End With

            label = New Label
            With label
                .Name = "picTAB_PLANTA" & i.ToString
                .Font = Me.Font
                .Size = New Size(120, 15)
                .Location = New Point(10, 7)
                .Text = tab_lista.Rows(i)("nome").ToString
                ' Parenting to the tab makes the label part of it; its click goes to the same
                ' handler, which maps it back to this PictureBox through Parent.
                .Parent = pic
                .BackColor = Color.Transparent
                AddHandler .Click, AddressOf picTAB_PLANTA_Click
            End With

            liPLANTA_TABS.Add(pic)

            ' Only the first plan is loaded, matching the active tab image and the list selection
            ' set above.
            If i = 0 Then CarregaPlanta(tab_lista.Rows(i)("id"))

        Next i

        If tab_lista.Rows.Count = 0 Then
            Me.pnlPLANTA.Visible = False
        Else
            Me.pnlPLANTA.Visible = True
        End If

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Length of one access line as coloured in tmrPOOL_Tick: one space plus 30 name characters
    ''' leave 8 for the time text from HoraSegundos, so the whole line is coloured only when that
    ''' text is 8 characters long.
    ''' </summary>
    Const LARGURA_LISTA_ACESSOS = 39

    Private Sub AjustaTela()
        Me.Location = New Point(0, 0)
        ' Size follows the main form, smaller by 30 px in width and 130 px in height.
        Me.Size = New Size(frmPRINCIPAL.Width - 30, frmPRINCIPAL.Height - 130)
    End Sub

    Private Sub lnkCONFIGURAR_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCONFIGURAR.LinkClicked
        pnlCONFIG.Visible = True
        pnlCONFIG.BringToFront()
    End Sub

    Private Sub frmPLANTA_BAIXA_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        tmrPOOL.Enabled = False
        ' Worker threads from GeraAvisoEquipamento check this flag before each Invoke so they stop
        ' calling into a closing form.
        fechar_tela = True
    End Sub

    Private Sub frmPLANTA_BAIXA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        AjustaTela()
    End Sub

    Private Sub frmPLANTA_BAIXA_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the configuration panel centred whenever the form size changes.
        CentralizaObjeto(Me.pnlCONFIG, Me)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        pnlCONFIG.Visible = False
    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        frmPLANTA_BAIXA_DADOS.Show()
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        ' With no plan selected there is nothing to edit, so the click only beeps.
        If lstPLANTAS.SelectedValue Is Nothing Then
            Beep()
            Exit Sub
        End If

        frmPLANTA_BAIXA_DADOS.Show()
        ' The data form is shown first and then filled with the selected plan id.
        frmPLANTA_BAIXA_DADOS.CarregaDados(lstPLANTAS.SelectedValue)
    End Sub

    Private Sub lstPLANTAS_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstPLANTAS.MouseDoubleClick
        ' Double-click reuses the edit path, including its empty-selection check.
        btnALTERAR_Click(Nothing, Nothing)
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        Dim f As PlantasBaixas

        If lstPLANTAS.SelectedValue Is Nothing Then
            Beep()
            Exit Sub
        End If

        If MsgBox("Tem certeza que deseja excluir a planta '" & lstPLANTAS.Text & "'?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            f = New PlantasBaixas(DLLSessao)
            ' SelectedValue holds the plan id because ValueMember is id; after deletion
            ' CarregaLista rebuilds the tabs and reloads the first plan.
            f.ExcluirPlantaBaixa(CType(lstPLANTAS.SelectedValue, Integer))
            Me.CarregaLista()
        End If
    End Sub

    ''' <summary>
    ''' Handles clicks from both the tab PictureBoxes and their inner labels; every tab is reset to
    ''' the normal image and only the clicked one gets the active image before its plan is loaded.
    ''' </summary>
    Private Sub picTAB_PLANTA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim lab As Label
        Dim pic As PictureBox

        For i = 0 To liPLANTA_TABS.Count - 1
            liPLANTA_TABS(i).BackgroundImage = My.Resources.planta_baixa_tab_normal
        Next i

        ' A label click is mapped to its parent tab so Tag and the image change apply to the tab
        ' itself.
        If sender.GetType Is GetType(Label) Then
            lab = CType(sender, Label)
            pic = DirectCast(lab.Parent, PictureBox)
        Else
            pic = CType(sender, PictureBox)
        End If

        pic.BackgroundImage = My.Resources.planta_baixa_tab_ativo

        CarregaPlanta(CType(pic.Tag, Integer))
    End Sub

    Private Sub frmPLANTA_BAIXA_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Loading happens on Shown, after AjustaTela has sized the form during Load.
        CarregaLista()
    End Sub

    ''' <summary>
    ''' Icon size for equipment and cameras; the access list is placed ALTURA_PADRAO_EQUIP pixels
    ''' below the icon's top so it starts right under it.
    ''' </summary>
    Const LARGURA_PADRAO_EQUIP = 32
    Const ALTURA_PADRAO_EQUIP = 32

    Dim PlantaID As Integer
    ''' <summary>
    ''' Grown one slot at a time by AdicionaEquipamento and reset to Nothing by CarregaPlanta;
    ''' Nothing means the current plan has no equipment and polling stays off.
    ''' </summary>
    Dim liEQUIPS() As sPL_EQUIP
    Dim liCAMERAS() As sPL_CAMERA

    ''' <summary>
    ''' Loads one plan: stops polling, disposes the previous icons and access lists, applies the
    ''' plan's colours and image, adds an icon per equipment or camera item, then restarts polling
    ''' with a fresh event baseline.
    ''' </summary>
    Public Sub CarregaPlanta(ByVal ID As Integer)
        Dim bd As PlantasBaixas
        Dim planta As PlantasBaixas.stuPLANTABAIXA
        Dim item() As PlantasBaixas.stuITEM_PLANTA
        Dim i As Integer

        Me.tmrPOOL.Enabled = False
        ' Tooltips refer to controls that are about to be disposed.
        Me.ToolTip.RemoveAll()

        bd = New PlantasBaixas(DLLSessao)

        'libera todos os itens da planta baixa
        If liEQUIPS IsNot Nothing Then
            For i = 0 To liEQUIPS.Length - 1
                If liEQUIPS(i).controle IsNot Nothing Then liEQUIPS(i).controle.Dispose()
                If liEQUIPS(i).ctl_lista IsNot Nothing Then liEQUIPS(i).ctl_lista.Dispose()
            Next i
            liEQUIPS = Nothing
        End If

        If liCAMERAS IsNot Nothing Then
            For i = 0 To liCAMERAS.Length - 1
                If liCAMERAS(i).controle IsNot Nothing Then liCAMERAS(i).controle.Dispose()
            Next i
            liCAMERAS = Nothing
        End If


        'limpa a imagem da planta
        Me.pnlPLANTA.Visible = False
        ' DoEvents lets the hidden panel repaint before the slower database work begins.
        Application.DoEvents()

        'carrega a planta baixa
        If Not bd.LocalizarPlantaBaixa(ID, planta) Then Exit Sub

        Me.pnlSCROLL.Visible = False
        Application.DoEvents()

        Me.pnlPLANTA.BackColor = planta.CorFundo
        Me.pnlSCROLL.BackColor = planta.CorFundo
        ' Setting the image raises pnlPLANTA_BackgroundImageChanged, which sizes the panel to the
        ' image.
        Me.pnlPLANTA.BackgroundImage = planta.ImagemPlanta
        ' TamanhoExato draws the image at its own size; any other option zooms it to the panel.
        If planta.TamanhoImagem = PlantasBaixas.TipoTamanhoImagem.TamanhoExato Then
            Me.pnlPLANTA.BackgroundImageLayout = ImageLayout.None
        Else
            Me.pnlPLANTA.BackgroundImageLayout = ImageLayout.Zoom
        End If

        item = bd.RetornaItensPlantaBaixa(planta.ID)
        For i = 0 To item.Length - 1
            ' Items of any other type are skipped.
            If item(i).Tipo = PlantasBaixas.TipoItemPlantaBaixa.EquipamentoAcesso Then
                AdicionaEquipamento(item(i).Localizacao, bd.RetornaConfigEquipamento(item(i).Config))
            ElseIf item(i).Tipo = PlantasBaixas.TipoItemPlantaBaixa.camera Then
                AdicionaCamera(item(i).Localizacao, bd.RetornaConfigCamera(item(i).Config))
            End If
        Next i

        Me.PlantaID = ID

        Me.pnlPLANTA.Visible = True
        Me.pnlSCROLL.Visible = True

        'atualiza eventos 
        Me.UltimoIDAcesso = 0

        ' The tick builds an IN list from liEQUIPS, so polling starts only when the plan has at
        ' least one equipment.
        If liEQUIPS IsNot Nothing Then
            Me.tmrPOOL.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Appends one equipment to liEQUIPS and creates its icon and, when configured, its access list
    ''' on pnlPLANTA at the stored location.
    ''' </summary>
    Private Sub AdicionaEquipamento(ByVal Local As Point, ByVal nova_config As PlantasBaixas.stuPLANTA_CONFIG_EQUIP)
        Dim indice As Integer
        Dim bd As Equipamentos
        Dim icone As Panel
        Dim ctl_lista As RichTextBox

        If liEQUIPS Is Nothing Then
            ' Array.Resize on Nothing creates a one-element array, so the first item and every
            ' later item end up at index Length - 1.
            Array.Resize(liEQUIPS, 1)
        Else
            Array.Resize(liEQUIPS, liEQUIPS.Length + 1)
        End If

        bd = New Equipamentos(DLLSessao)
        indice = liEQUIPS.Length - 1

        With liEQUIPS(indice)
            'cria e carrega o equipamento
            .controle = New Panel
            .config = nova_config
            .catraca = bd.ECatraca(.config.EquipamentoID)
            .nome = bd.RetornaDescricao(.config.EquipamentoID)

            'configura o controle do equipamento
            icone = liEQUIPS(indice).controle
            ' The equip prefix is what Icone_MouseDown and Icone_DoubleClick test to choose the
            ' equipment menu and actions.
            icone.Name = "equip" & indice.ToString
            icone.Parent = Me.pnlPLANTA
            icone.Location = Local
            icone.Size = New Size(LARGURA_PADRAO_EQUIP, ALTURA_PADRAO_EQUIP)
            icone.BackColor = Color.Transparent
            icone.BorderStyle = BorderStyle.None
            ' Turnstiles get a different icon; GeraAvisoEquipamento uses the same flag to pick its
            ' highlight images.
            If liEQUIPS(indice).catraca Then
                icone.BackgroundImage = My.Resources.iCATRACA
            Else
                icone.BackgroundImage = My.Resources.iEQUIPS
            End If
            icone.BackgroundImageLayout = ImageLayout.None
            icone.BringToFront()

            ' Tag carries the equipment id read by the menu handlers and AbrirAcompanhamentos.
            icone.Tag = nova_config.EquipamentoID

            AddHandler icone.MouseDown, AddressOf Icone_MouseDown
            AddHandler icone.DoubleClick, AddressOf Icone_DoubleClick
            Me.ToolTip.SetToolTip(Me.liEQUIPS(indice).controle, "Equipamento: " & liEQUIPS(indice).nome)

            'cria a lista de acessos
            If .config.QuantidadeExibirAcessos <> 0 Then
                .ctl_lista = New RichTextBox
                ctl_lista = .ctl_lista
                ctl_lista.Name = "lista" & indice.ToString
                ctl_lista.Parent = Me.pnlPLANTA
                ctl_lista.Location = New Point(Local.X, Local.Y + ALTURA_PADRAO_EQUIP)
                ' Height is 14 px per line, so a count of 5 gives a 250 x 70 box.
                ctl_lista.Size = New Size(250, (liEQUIPS(liEQUIPS.Length - 1).config.QuantidadeExibirAcessos * 14))
                ctl_lista.BackColor = Color.LightYellow
                ctl_lista.BorderStyle = BorderStyle.FixedSingle
                ' No scroll bars; the tick moves the caret to the end and scrolls to it so the
                ' last appended line stays visible.
                ctl_lista.ScrollBars = RichTextBoxScrollBars.None
                ctl_lista.ReadOnly = True
                ctl_lista.BringToFront()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same pattern as AdicionaEquipamento for cameras, with the camera prefix in Name and the
    ''' camera id in Tag; cameras have no access list and are not polled.
    ''' </summary>
    Private Sub AdicionaCamera(ByVal Local As Point, ByVal nova_config As PlantasBaixas.stuPLANTA_CONFIG_CAMERA)
        Dim indice As Integer
        Dim bd As Cameras
        Dim icone As Panel

        bd = New Cameras(DLLSessao)

        If liCAMERAS Is Nothing Then
            Array.Resize(liCAMERAS, 1)
        Else
            Array.Resize(liCAMERAS, liCAMERAS.Length + 1)
        End If

        indice = liCAMERAS.Length - 1

        With liCAMERAS(indice)
            'cria e carrega o equipamento
            .controle = New Panel
            .config = nova_config

            'configura o controle do equipamento
            icone = liCAMERAS(indice).controle
            icone.Name = "camera" & indice.ToString
            icone.Parent = Me.pnlPLANTA
            icone.Location = Local
            icone.Size = New Size(LARGURA_PADRAO_EQUIP, ALTURA_PADRAO_EQUIP)
            icone.BackColor = Color.Transparent
            icone.BorderStyle = BorderStyle.None
            icone.BackgroundImage = My.Resources.iCAMERA
            icone.BackgroundImageLayout = ImageLayout.None
            icone.BringToFront()

            icone.Tag = nova_config.CameraID

            AddHandler icone.MouseDown, AddressOf Icone_MouseDown
            AddHandler icone.DoubleClick, AddressOf Icone_DoubleClick
            Me.ToolTip.SetToolTip(Me.liCAMERAS(indice).controle, "Câmera: " & bd.RetornaDescricao(nova_config.CameraID))
        End With
    End Sub

    ''' <summary>
    ''' The panel takes the image's pixel size, even when the layout is Zoom; without an image it is
    ''' hidden.
    ''' </summary>
    Private Sub pnlPLANTA_BackgroundImageChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlPLANTA.BackgroundImageChanged
        If Me.pnlPLANTA.BackgroundImage IsNot Nothing Then
            Me.pnlPLANTA.Size = New Size(Me.pnlPLANTA.BackgroundImage.Width, Me.pnlPLANTA.BackgroundImage.Height)
            Me.pnlPLANTA.Visible = True
        Else
            Me.pnlPLANTA.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Screen cursor position stored on mouse down and used on mouse up to compute how far the plan
    ''' was dragged; panning is applied only at release.
    ''' </summary>
    Dim pos_x As Integer, pos_y As Integer

    Private Sub pnlPLANTA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlPLANTA.MouseDown
        'guarda a posição do mouse para realizar o scroll da planta
        pos_x = Cursor.Position.X
        pos_y = Cursor.Position.Y

        Me.pnlPLANTA.Cursor = Cursors.NoMove2D
    End Sub

    Private Sub pnlPLANTA_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlPLANTA.MouseUp
        Dim pos_scroll As Point

        pos_scroll = Me.pnlSCROLL.AutoScrollPosition
        ' AutoScrollPosition reads back as negative offsets but is set with positive ones, hence
        ' the sign flip. Example: scrolled 100 px (read as -100), pressed at x 500 and released at
        ' 420 gives 100 + 80 = 180, so dragging left moves the view right.
        pos_scroll.X = (pos_scroll.X * -1) + (pos_x - Cursor.Position.X)
        pos_scroll.Y = (pos_scroll.Y * -1) + (pos_y - Cursor.Position.Y)
        Me.pnlSCROLL.AutoScrollPosition = pos_scroll

        Me.pnlPLANTA.Cursor = Cursors.Default
    End Sub

    'PROCESSAMENTO DE EVENTOS 
    Dim objCONSULTA As New Consultas(DLLSessao)
    ''' <summary>
    ''' Highest access event id already handled; 0 means no baseline yet.
    ''' </summary>
    Dim UltimoIDAcesso As Integer
    Dim fechar_tela As Boolean

    ''' <summary>
    ''' Polls access events: the first call after a plan load only records the newest id; later
    ''' calls fetch newer confirmed events for the shown equipment, write them to the access lists
    ''' and start one highlight thread per equipment entry that matched.
    ''' </summary>
    Private Sub tmrPOOL_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPOOL.Tick
        Dim tab As DataTable
        Dim cmdSQL As New StringBuilder
        Dim lstIndiceEquipamento As New List(Of Integer)
        Dim LocalID As Integer
        Dim sbLinha As New StringBuilder
        Dim ctl_lista As RichTextBox
        Dim sentidos_OK As Boolean
        Dim nova_thread As Threading.Thread
        Dim i As Integer
        Dim k As Integer

        ' The timer is off while the tick runs and re-enabled at the end, so the interval counts
        ' from the end of each tick.
        tmrPOOL.Enabled = False

        'seleciona os eventos
        If Me.UltimoIDAcesso = 0 Then
            'carrega o último Id
            cmdSQL.Append("select id from eventos_acessos order by id desc")
            tab = Me.objCONSULTA.RetornaTabela(cmdSQL.ToString, 1, False)

            ' With no events at all the id stays 0 and the next tick tries the baseline again.
            If tab.Rows.Count <> 0 Then Me.UltimoIDAcesso = tab.Rows(0).Item(0)
        Else
            With cmdSQL
                'carrega os eventos posteriores
                .Length = 0
                .Append("select eventos_acessos.id, data, hora, pessoas.nome, equipamento_id, negado, tipo_acesso ")
                .Append("from eventos_acessos, pessoas ")
                .Append("where pessoas.id = eventos_acessos.pessoa_id AND ")
                .Append("confirmado = ")
                .Append(Me.objCONSULTA.BooleanSQL(True))
                .Append(" AND equipamento_id IN (")
                ' liEQUIPS is non-empty here because CarregaPlanta only enables the timer when
                ' equipment was added.
                For i = 0 To liEQUIPS.Length - 1
                    .Append(liEQUIPS(i).config.EquipamentoID)
                    If i <> liEQUIPS.Length - 1 Then .Append(", ")
                Next
                .Append(" ) AND eventos_acessos.id > ")
                .Append(Me.UltimoIDAcesso)
                ' Ordered by equipment and then newest first, so the first row met for an
                ' equipment is its latest event.
                .Append(" ORDER BY equipamento_id, data desc, hora desc")
            End With
            tab = Me.objCONSULTA.RetornaTabela(cmdSQL.ToString, 0, False)

            For i = 0 To tab.Rows.Count - 1
                'localiza o equipamento no qual a leitura foi efetuada
                LocalID = tab.Rows(i).Item("equipamento_id")

                ' Every entry is tested, so the same equipment placed twice on the plan gets the
                ' event in both places.
                For k = 0 To liEQUIPS.Length - 1
                    sentidos_OK = (liEQUIPS(k).config.EquipamentoID = LocalID)

                    ' SomenteEntrada keeps only tipo_acesso 1, SomenteSaida only 2; any other
                    ' setting accepts both.
                    Select Case liEQUIPS(k).config.ExibirSentido
                        Case PlantasBaixas.PlantaConfigEquipSentidos.SomenteEntrada
                            If CInt(tab.Rows(i).Item("tipo_acesso")) <> 1 Then
                                sentidos_OK = False
                            End If

                        Case PlantasBaixas.PlantaConfigEquipSentidos.SomenteSaida
                            If CInt(tab.Rows(i).Item("tipo_acesso")) <> 2 Then
                                sentidos_OK = False
                            End If
                    End Select

                    If sentidos_OK Then
                        'controla a ativação dos pisca pisca dos equips
                        If Not lstIndiceEquipamento.Contains(k) Then
                            lstIndiceEquipamento.Add(k)

                            'carrega o último acesso
                            liEQUIPS(k).ultimo_acesso_negado = tab.Rows(i).Item("negado")
                        End If

                        'monta a string para exibição do id da seq, id da pessoa e hora
                        If liEQUIPS(k).config.QuantidadeExibirAcessos <> 0 Then
                            With sbLinha
                                .Length = 0
                                .Append(HoraSegundos(tab.Rows(i)("hora")))
                                .Append(" ")
                                ' The name is padded and then cut to exactly 30 characters, so
                                ' long names are truncated and short ones still fill the column.
                                .Append(tab.Rows(i)("nome").ToString.PadRight(30), 0, 30)
                            End With
                            ctl_lista = liEQUIPS(k).ctl_lista

                            'move as linhas para cima
                            If ctl_lista.TextLength <> 0 Then ctl_lista.AppendText(vbCrLf)

                            'adiciona o texto
                            ctl_lista.AppendText(sbLinha.ToString)

                            'colore a linha 
                            ctl_lista.Select(ctl_lista.TextLength - LARGURA_LISTA_ACESSOS, LARGURA_LISTA_ACESSOS)
                            If tab.Rows(i).Item("negado") Then
                                ctl_lista.SelectionColor = Color.Red
                            Else
                                ctl_lista.SelectionColor = Color.Black
                            End If

                            'posiciona o scroll
                            ctl_lista.Select(ctl_lista.TextLength - 1, 0)
                            ctl_lista.ScrollToCaret()
                        End If

                    End If
                Next k

                ' Raising the baseline to the highest id seen keeps the next tick from reading
                ' these rows again.
                If CInt(tab.Rows(i).Item("id")) > Me.UltimoIDAcesso Then Me.UltimoIDAcesso = tab.Rows(i).Item("id")
            Next i
        End If

        'inicializa os threads de aviso dos leitores
        For i = 0 To lstIndiceEquipamento.Count - 1
            nova_thread = New Threading.Thread(New Threading.ParameterizedThreadStart(AddressOf GeraAvisoEquipamento))
            ' Each thread receives the liEQUIPS element as its argument.
            nova_thread.Start(liEQUIPS(lstIndiceEquipamento(i)))
        Next i

        tmrPOOL.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs on a worker thread: picks the denied or granted image for the icon type, optionally
    ''' opens the notice, keeps the highlight about 2.5 s, then restores the normal icon.
    ''' </summary>
    Private Sub GeraAvisoEquipamento(ByVal IndiceEquipamento As Object)
        Dim i As Double
        Dim equip As sPL_EQUIP
        Dim imagem As Bitmap

        equip = CType(IndiceEquipamento, sPL_EQUIP)

        If equip.ultimo_acesso_negado Then
            If equip.catraca Then
                imagem = My.Resources.iCATRACA_NEGADO
            Else
                imagem = My.Resources.iEQUIPS_NEGADO
            End If
        Else
            If equip.catraca Then
                imagem = My.Resources.iCATRACA_ACESSO
            Else
                imagem = My.Resources.iEQUIPS_ACESSO
            End If
        End If

        ' A non-empty notice text opens the notice form; Invoke waits until ExibeAviso returns on
        ' the UI thread.
        If equip.config.AvisoAcesso.Length <> 0 Then
            Invoke(New dlgEXIBE_AVISO(AddressOf ExibeAviso), New Object() {equip})
        End If

        ' i starts at 0 and steps 0.5 up to 2, so five passes of 500 ms each set the highlight
        ' image, about 2.5 s in all.
        While i <= 2
            If fechar_tela Then Exit Sub

            Invoke(New dlgTROCA_IMAGEM(AddressOf TrocaImagem), New Object() {equip.controle, imagem})
            Threading.Thread.Sleep(500)
            i += 0.5
        End While

        If equip.catraca Then
            imagem = My.Resources.iCATRACA
        Else
            imagem = My.Resources.iEQUIPS
        End If
        ' Checked again because the form may have started closing during the last sleep.
        If fechar_tela Then Exit Sub
        Invoke(New dlgTROCA_IMAGEM(AddressOf TrocaImagem), New Object() {equip.controle, imagem})
    End Sub

#Region " EVENTOS DO EQUIPAMENTO "
    ''' <summary>
    ''' Icon under the last mouse-down or double-click; the context-menu handlers read its Tag.
    ''' </summary>
    Private icone_clicado As Control

    'MENU POPUP EQUIPAMENTO
    Private Sub Icone_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        icone_clicado = sender

        ' The menu is chosen by the Name prefix set in AdicionaEquipamento or AdicionaCamera and
        ' shown at the click point relative to the icon.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If icone_clicado.Name.StartsWith("equip") Then
                Me.mnuEQUIP.Show(Me.icone_clicado, New Point(e.X, e.Y))
            ElseIf icone_clicado.Name.StartsWith("camera") Then
                Me.mnuCAMERA.Show(Me.icone_clicado, New Point(e.X, e.Y))
            End If
        End If
    End Sub

    Private Sub Icone_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        icone_clicado = sender

        If icone_clicado.Name.StartsWith("equip") Then
            AbrirAcompanhamentos(icone_clicado.Tag)
        ElseIf icone_clicado.Name.StartsWith("camera") Then
            ' A camera double-click behaves like the View menu item, which reads icone_clicado set
            ' above.
            Me.mnuCAMERA_VISUALIZAR_Click(Nothing, Nothing)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Opens a new follow-up form each time and then selects the given equipment in it.
    ''' </summary>
    Private Sub AbrirAcompanhamentos(ByVal IDEquipamento As Integer)
        Dim frm As New frmACOMP_ACESSOS

        frm.Show()
        frm.SelecionaEquipamento(IDEquipamento)
    End Sub

    Private Sub mnuACOMP_ACESSOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuACOMP_ACESSOS.Click
        AbrirAcompanhamentos(icone_clicado.Tag)
    End Sub

    Private Sub mnuEQUIP_CAMERA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEQUIP_CAMERA.Click
        Dim tab As DataTable
        Dim IDEquipamento As Integer
        Dim IDCamera As Integer
        Dim frm As frmDVR_CAPTURAR

        'carrega a câmera associada ao equipamento
        IDEquipamento = icone_clicado.Tag
        tab = objCONSULTA.RetornaTabela("select camera_id from equipamentos where id = " & IDEquipamento.ToString, 0, False)
        If tab.Rows.Count <> 0 Then
            ' A missing row or a NULL camera_id leaves IDCamera at 0, which is treated as no
            ' camera.
            If Not IsDBNull(tab.Rows(0).Item(0)) Then
                IDCamera = tab.Rows(0).Item(0)
            End If
        End If

        If IDCamera = 0 Then
            MsgBox("Não há câmera associada a este equipamento", MsgBoxStyle.Exclamation)
        Else
            'abre a tela de visualização
            frm = New frmDVR_CAPTURAR
            frm.Show()
            frm.AbrirCamera(IDCamera, False, True, False)
        End If

        'libera
        tab.Dispose()
    End Sub

    Private Sub mnuCAMERA_VISUALIZAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCAMERA_VISUALIZAR.Click
        Dim IDCamera As Integer
        Dim frm As frmDVR_CAPTURAR

        ' For a camera icon Tag holds the camera id.
        IDCamera = icone_clicado.Tag

        'abre a tela de captura de câmera
        frm = New frmDVR_CAPTURAR
        frm.Show()
        frm.AbrirCamera(IDCamera, False, True, False)
    End Sub
End Class
