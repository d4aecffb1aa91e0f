' Lets the user design a label layout by picking a saved layout, editing its sheet and label
' settings, and placing movable fields on pnlETIQUETA. That panel is a preview sized from the
' label's centimetre dimensions at screen DPI. Selecting a layout in cboLAYOUT loads its settings
' into the text boxes, resizes the preview through RedimensionaTela, and rebuilds one movable
' control per stored item, tagging each control with its field type. btnINCLUIR and the fixed-text
' popup add more controls, and each control's context menu deletes, restyles or restacks it.
' btnSALVAR deletes the layout's stored items and writes back every control in the preview,
' converting pixels back to centimetres and reading each control's type from its Tag.
Partial Public Class frmETIQUETAS_CONFIG

#Region "Controle de Movimentação dos Campos na Etiqueta"

    ''' <summary>
    ''' A panel that stands for a barcode field. It shows the CodigoBarras resource stretched to its
    ''' bounds, can be dragged or resized with the mouse inside the parent preview, and keeps a
    ''' digit count that the form saves with the item.
    ''' </summary>
    Public Class CodigoBarrasMovel
        Inherits Panel
        ''' <summary>
        ''' The preview panel this control lives in. Its size bounds dragging, and the delete menu
        ''' removes the control from its Controls collection.
        ''' </summary>
        Private pnlPai As Panel
        Private mnu As New ContextMenu
        ''' <summary>
        ''' Set while a drag or resize is under way. OnMouseMove only moves or resizes when it is
        ''' True; otherwise it just picks the cursor and the edge flags. OnMouseUp clears it.
        ''' </summary>
        Private mexendo As Boolean
        ''' <summary>
        ''' Edge flags for left, right, top and bottom, chosen by OnMouseMove while idle. During a
        ''' resize each True flag makes its edge follow the mouse, and a corner sets two of them.
        ''' </summary>
        Private esq As Boolean
        Private dir As Boolean
        Private cim As Boolean
        Private bai As Boolean
        ''' <summary>
        ''' Mouse point and control size at the start of the gesture; moves and resizes are computed
        ''' as offsets from these.
        ''' </summary>
        Private old_pt As Point
        Private old_sz As Size
        ''' <summary>
        ''' Used only for its DpiX and DpiY, to turn centimetres into pixels for the default size
        ''' and the minimum resize size.
        ''' </summary>
        Private g As Drawing.Graphics = Me.CreateGraphics()
        ''' <summary>
        ''' Number of barcode digits saved with the item. It is 10 until the Dígitos menu changes it
        ''' or a value is loaded from the database.
        ''' </summary>
        Private _digitos As Byte = 10

        Public Sub New(ByVal Pai As Panel)
            MyBase.New()
            Me.ContextMenu = mnu
            Me.BorderStyle = Windows.Forms.BorderStyle.FixedSingle

            ' Default size of 5 by 1 cm converted to pixels. At 96 DPI one centimetre is 96 / 2.54
            ' ≈ 37.8 px, so the panel starts at Floor(188.98) = 188 by Floor(37.8) = 37 pixels.
            Me.Size = New Size(Math.Floor(5.0# * (g.DpiX / CM_PER_INCH)), Math.Floor(1.0# * (g.DpiY / CM_PER_INCH)))
            Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Me.BackgroundImage = My.Resources.CodigoBarras

            mnu.MenuItems.Add("Apagar", AddressOf mnuApagarOnClick)
            mnu.MenuItems.Add("Dígitos", AddressOf mnuDigitosOnClick)
            mnu.MenuItems.Add("Trazer para Frente", AddressOf mnuTrazerFrente)
            mnu.MenuItems.Add("Mover para Trás", AddressOf mnuMoverTras)
            pnlPai = Pai
        End Sub

        ''' <summary>
        ''' Byte, so the range is 0 to 255. btnSALVAR reads it into QuantidadeDigitos, and
        ''' cboLAYOUT_SelectedIndexChanged sets it from the stored item.
        ''' </summary>
        Public Property Digitos() As Byte
            Get
                Return _digitos
            End Get
            Set(ByVal value As Byte)
                _digitos = value
            End Set
        End Property

        ''' <summary>
        ''' Ends any drag or resize, so later mouse moves go back to only updating the cursor.
        ''' </summary>
        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            Me.mexendo = False
            MyBase.OnMouseUp(e)
        End Sub

        ''' <summary>
        ''' While idle, maps the mouse position to a cursor and edge flags: a point within 3 px of
        ''' two edges is a corner, within 3 px of one edge is that edge, and anything else is a
        ''' move. While mexendo is set, the cursor chosen earlier decides the mode: SizeAll moves
        ''' the panel, and any other cursor resizes along the flagged edges.
        ''' </summary>
        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            Dim tamanho_cant As Integer = 3
            If Not mexendo Then

                ' ICONES e METODOS
                esq = False : dir = False : cim = False : bai = False
                ' Corners are tested before single edges; otherwise a point near the top-left
                ' corner would be caught by the left-edge test and lose its vertical flag. For a
                ' 188 px wide panel, e.X >= 185 counts as the right side.
                If (e.X <= 0 + tamanho_cant) And (e.Y <= 0 + tamanho_cant) Then ' Diagonal para esquerda e acima
                    Me.Cursor = Cursors.SizeNWSE
                    cim = True
                    esq = True
                ElseIf (e.X >= Me.Size.Width - tamanho_cant) And (e.Y >= Me.Size.Height - tamanho_cant) Then ' Diagonal para direta e abaixo
                    Me.Cursor = Cursors.SizeNWSE
                    dir = True
                    bai = True

                ElseIf (e.X <= 0 + tamanho_cant) And (e.Y >= Me.Size.Height - tamanho_cant) Then
                    Me.Cursor = Cursors.SizeNESW
                    esq = True
                    bai = True

                ElseIf (e.X >= Me.Size.Width - tamanho_cant) And (e.Y <= 0 + tamanho_cant) Then
                    Me.Cursor = Cursors.SizeNESW
                    dir = True
                    cim = True

                    ' Limites com os cantos
                ElseIf (e.X <= 0 + tamanho_cant) Then 'Esquerda
                    Me.Cursor = Cursors.SizeWE
                    esq = True
                ElseIf (e.X >= Me.Size.Width - tamanho_cant) Then 'Direita
                    Me.Cursor = Cursors.SizeWE
                    dir = True
                ElseIf (e.Y <= 0 + tamanho_cant) Then 'Cima
                    Me.Cursor = Cursors.SizeNS
                    cim = True
                ElseIf (e.Y >= Me.Size.Height - tamanho_cant) Then 'Baixo
                    Me.Cursor = Cursors.SizeNS
                    bai = True

                Else ' arrastar
                    Me.Cursor = Cursors.SizeAll
                End If
                '---------------------------------------------------------------

            Else ' MEXENDO
                Dim nx As Integer, ny As Integer, nw As Integer, nh As Integer
                ' The cursor doubles as the mode flag: it was set to SizeAll only when the idle
                ' pointer was away from every edge.
                If Me.Cursor = Cursors.SizeAll Then 'se estiver MOVENDO CONTROLE

                    nx = old_pt.X
                    ny = old_pt.Y

                    ' The new position is the current position plus how far the pointer moved from
                    ' old_pt. For example, Location.X 50, old_pt.X 10 and e.X 25 give nx = 65.
                    nx = Me.Location.X + (e.X - nx)
                    ny = Me.Location.Y + (e.Y - ny)

                    ' Clamps to the parent so the whole panel stays inside the preview. With a 300
                    ' px parent and a 188 px panel, nx is capped at 112.
                    If nx < 0 Then nx = 0
                    If nx > Me.pnlPai.Width - Me.Width Then nx = (Me.pnlPai.Width - Me.Width)

                    If ny < 0 Then ny = 0
                    If ny > Me.pnlPai.Height - Me.Height Then ny = (Me.pnlPai.Height - Me.Height)

                    Me.Location = New Point(nx, ny)
                Else
                    ' Dragging the right or bottom edge keeps the top-left corner fixed, so the
                    ' new size is the start size plus the pointer's travel. A size below one
                    ' centimetre is ignored; at 96 DPI that limit is about 37.8 px, so at least 38
                    ' px is needed.
                    If dir Then
                        nw = Me.old_sz.Width + e.X - Me.old_pt.X
                        If nw >= g.DpiX / CM_PER_INCH Then Me.Width = nw
                    End If

                    If bai Then
                        nh = Me.old_sz.Height + e.Y - Me.old_pt.Y
                        If nh >= g.DpiY / CM_PER_INCH Then Me.Height = nh
                    End If

                    ' Growing to the left also moves the control, so Left shifts by the same
                    ' amount the width grows. Mouse coordinates are relative to the control, which
                    ' has just moved, so old_sz takes the new width and the next event measures
                    ' from here. For example, width 100, old_pt.X 2 and e.X -8 give width 110 and
                    ' move Left 10 px to the left.
                    If esq Then
                        nw = old_sz.Width + (old_pt.X - e.X)
                        If nw >= g.DpiX / CM_PER_INCH Then
                            Me.Left -= (old_pt.X - e.X)
                            Me.Width = nw
                            old_sz.Width = Me.Width
                        End If
                    End If

                    ' Works like the left edge, but vertically: Top shifts by the growth and
                    ' old_sz.Height is refreshed.
                    If cim Then
                        nh = old_sz.Height + (old_pt.Y - e.Y)
                        If nh >= g.DpiY / CM_PER_INCH Then
                            Me.Top -= (old_pt.Y - e.Y)
                            Me.Height = nh
                            old_sz.Height = Me.Height
                        End If
                    End If
                End If
            End If

            MyBase.OnMouseMove(e)
        End Sub

        ''' <summary>
        ''' Removes the control from the preview before disposing it, so btnSALVAR, which walks
        ''' pnlETIQUETA.Controls, no longer saves it.
        ''' </summary>
        Private Sub mnuApagarOnClick(ByVal sender As Object, ByVal e As EventArgs)
            pnlPai.Controls.Remove(Me)
            Me.Dispose()
        End Sub

        ''' <summary>
        ''' Opens the digits dialog seeded with the current count. A returned value of 0 leaves
        ''' Digitos unchanged, and any other value replaces it; Using disposes the dialog
        ''' afterwards.
        ''' </summary>
        Private Sub mnuDigitosOnClick(ByVal sender As Object, ByVal e As EventArgs)
            Using frm As New frmETIQUETAS_CONFIG_DIGITOS
                frm.InformaDigitosAtual(Me.Digitos)
                frm.ShowDialog()

                If frm.Digitos > 0 Then
                    Me.Digitos = frm.Digitos
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Z-order also sets the save order. btnSALVAR walks the preview's Controls from the last
        ''' index to the first, so bringing a control to the front makes it the last item written.
        ''' </summary>
        Private Sub mnuTrazerFrente(ByVal sender As Object, ByVal e As EventArgs)
            Me.BringToFront()
        End Sub

        Private Sub mnuMoverTras(ByVal sender As Object, ByVal e As EventArgs)
            Me.SendToBack()
        End Sub

    End Class

    ''' <summary>
    ''' A panel for image fields. It shows either a chosen picture scaled with Zoom, or a centred
    ''' caption on an inner label naming the dynamic field, and it moves and resizes like
    ''' CodigoBarrasMovel.
    ''' </summary>
    Public Class ImagemMovel
        Inherits Panel
        Private pnlPai As Panel
        Private mnu As New ContextMenu
        ''' <summary>
        ''' Docked to fill the panel, so it receives the mouse events; the move and resize logic
        ''' therefore handles lblTexto's events and sets lblTexto's cursor.
        ''' </summary>
        Private WithEvents lblTexto As New Label
        Private mexendo As Boolean
        Private esq As Boolean
        Private dir As Boolean
        Private cim As Boolean
        Private bai As Boolean
        Private old_pt As Point
        Private old_sz As Size
        Private g As Drawing.Graphics = Me.CreateGraphics()

        Public Sub New(ByVal Pai As Panel)
            MyBase.New()
            Me.ContextMenu = mnu
            Me.BorderStyle = Windows.Forms.BorderStyle.FixedSingle

            ' Default size is 2 by 2 cm, which is Floor(75.59) = 75 px square at 96 DPI. Zoom
            ' keeps the picture's aspect ratio inside whatever size the user drags to.
            Me.Size = New Size(Math.Floor(2.0# * (g.DpiX / CM_PER_INCH)), Math.Floor(2.0# * (g.DpiY / CM_PER_INCH)))
            Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom

            mnu.MenuItems.Add("Apagar", AddressOf mnuApagarOnClick)
            mnu.MenuItems.Add("Trazer para Frente", AddressOf mnuTrazerFrente)
            mnu.MenuItems.Add("Mover para Trás", AddressOf mnuMoverTras)

            lblTexto.Dock = System.Windows.Forms.DockStyle.Fill
            lblTexto.TextAlign = ContentAlignment.MiddleCenter
            Me.Controls.Add(lblTexto)

            pnlPai = Pai
        End Sub

        ''' <summary>
        ''' Forwards to the inner label rather than the panel's own Text. Being declared without
        ''' Overrides, it is reached only through an ImagemMovel reference, which is why the form
        ''' casts with DirectCast before assigning captions.
        ''' </summary>
        Public Property Text() As String
            Get
                Return lblTexto.Text
            End Get
            Set(ByVal value As String)
                lblTexto.Text = value
            End Set
        End Property

        ''' <summary>
        ''' Ends the gesture when the button is released over the inner label, which covers the
        ''' panel.
        ''' </summary>
        Private Sub lblTexto_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTexto.MouseUp
            Me.mexendo = False
        End Sub

        ''' <summary>
        ''' Same state machine as CodigoBarrasMovel.OnMouseMove, but tested against the inner
        ''' label's size and coordinates. The label fills the panel, so its edges line up with the
        ''' panel's.
        ''' </summary>
        Private Sub lblTexto_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lblTexto.MouseMove
            Dim tamanho_cant As Integer = 3
            If Not mexendo Then

                ' ICONES e METODOS
                esq = False : dir = False : cim = False : bai = False
                If (e.X <= 0 + tamanho_cant) And (e.Y <= 0 + tamanho_cant) Then ' Diagonal para esquerda e acima
                    lblTexto.Cursor = Cursors.SizeNWSE
                    cim = True
                    esq = True
                ElseIf (e.X >= lblTexto.Size.Width - tamanho_cant) And (e.Y >= lblTexto.Size.Height - tamanho_cant) Then ' Diagonal para direta e abaixo
                    lblTexto.Cursor = Cursors.SizeNWSE
                    dir = True
                    bai = True

                ElseIf (e.X <= 0 + tamanho_cant) And (e.Y >= lblTexto.Size.Height - tamanho_cant) Then
                    lblTexto.Cursor = Cursors.SizeNESW
                    esq = True
                    bai = True

                ElseIf (e.X >= lblTexto.Size.Width - tamanho_cant) And (e.Y <= 0 + tamanho_cant) Then
                    lblTexto.Cursor = Cursors.SizeNESW
                    dir = True
                    cim = True

                    ' Limites com os cantos
                ElseIf (e.X <= 0 + tamanho_cant) Then 'Esquerda
                    lblTexto.Cursor = Cursors.SizeWE
                    esq = True
                ElseIf (e.X >= lblTexto.Size.Width - tamanho_cant) Then 'Direita
                    lblTexto.Cursor = Cursors.SizeWE
                    dir = True
                ElseIf (e.Y <= 0 + tamanho_cant) Then 'Cima
                    lblTexto.Cursor = Cursors.SizeNS
                    cim = True
                ElseIf (e.Y >= lblTexto.Size.Height - tamanho_cant) Then 'Baixo
                    lblTexto.Cursor = Cursors.SizeNS
                    bai = True

                Else ' arrastar
                    lblTexto.Cursor = Cursors.SizeAll
                End If
                '---------------------------------------------------------------

            Else ' MEXENDO
                Dim nx As Integer, ny As Integer, nw As Integer, nh As Integer
                ' The mode is taken from the label's cursor, which was set to SizeAll only away
                ' from all edges.
                If lblTexto.Cursor = Cursors.SizeAll Then 'se estiver MOVENDO CONTROLE

                    nx = old_pt.X
                    ny = old_pt.Y

                    ' Offsets are in label coordinates, but the label fills the panel, so the
                    ' pointer's travel equals the distance the panel must move. The result is
                    ' clamped to the preview as in CodigoBarrasMovel.
                    nx = Me.Location.X + (e.X - nx)
                    ny = Me.Location.Y + (e.Y - ny)

                    If nx < 0 Then nx = 0
                    If nx > Me.pnlPai.Width - Me.Width Then nx = (Me.pnlPai.Width - Me.Width)

                    If ny < 0 Then ny = 0
                    If ny > Me.pnlPai.Height - Me.Height Then ny = (Me.pnlPai.Height - Me.Height)

                    Me.Location = New Point(nx, ny)
                Else
                    If dir Then
                        nw = Me.old_sz.Width + e.X - Me.old_pt.X
                        If nw >= g.DpiX / CM_PER_INCH Then Me.Width = nw
                    End If

                    If bai Then
                        nh = Me.old_sz.Height + e.Y - Me.old_pt.Y
                        If nh >= g.DpiY / CM_PER_INCH Then Me.Height = nh
                    End If

                    If esq Then
                        nw = old_sz.Width + (old_pt.X - e.X)
                        If nw >= g.DpiX / CM_PER_INCH Then
                            Me.Left -= (old_pt.X - e.X)
                            Me.Width = nw
                            old_sz.Width = Me.Width
                        End If
                    End If

                    If cim Then
                        nh = old_sz.Height + (old_pt.Y - e.Y)
                        If nh >= g.DpiY / CM_PER_INCH Then
                            Me.Top -= (old_pt.Y - e.Y)
                            Me.Height = nh
                            old_sz.Height = Me.Height
                        End If
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Same removal-then-dispose as CodigoBarrasMovel; disposing the panel also disposes its
        ''' inner label.
        ''' </summary>
        Private Sub mnuApagarOnClick(ByVal sender As Object, ByVal e As EventArgs)
            pnlPai.Controls.Remove(Me)
            Me.Dispose()
        End Sub

        Private Sub mnuTrazerFrente(ByVal sender As Object, ByVal e As EventArgs)
            Me.BringToFront()
        End Sub

        Private Sub mnuMoverTras(ByVal sender As Object, ByVal e As EventArgs)
            Me.SendToBack()
        End Sub

        ''' <summary>
        ''' Nothing gives a white background, so an empty box stays visible on the preview. A real
        ''' image gets a transparent background, so only the picture shows. btnSALVAR reads the
        ''' picture back from BackgroundImage for fixed-image items.
        ''' </summary>
        Public Sub SetImage(ByVal Image As Drawing.Image)
            If Image Is Nothing Then
                Me.BackColor = Color.White
            Else
                Me.BackColor = Color.Transparent
            End If
            Me.BackgroundImage = Image
        End Sub
    End Class

    ''' <summary>
    ''' A label for text fields and fixed text. It can only be dragged, not resized, and its menu
    ''' changes font, colour and stacking. AutoSize makes its size follow its text and font.
    ''' </summary>
    Public Class LabelMovel
        Inherits Label
        Private pnlPai As Panel
        Private mnu As New ContextMenu
        Private mexendo As Boolean
        Private old_pt As Point

        Public Sub New(ByVal Pai As Panel)
            MyBase.New()
            Me.ForeColor = Color.Black
            Me.AutoSize = True
            ' Always shows the move cursor, since this control has no resize edges.
            Me.Cursor = Cursors.SizeAll
            Me.ContextMenu = mnu
            pnlPai = Pai
            mnu.MenuItems.Add("Apagar", AddressOf mnuApagarOnClick)
            mnu.MenuItems.Add("Fonte", AddressOf mnuFonteOnClick)
            mnu.MenuItems.Add("Cor", AddressOf mnuCorOnClick)
            mnu.MenuItems.Add("Trazer para Frente", AddressOf mnuTrazerFrente)
            mnu.MenuItems.Add("Mover para Trás", AddressOf mnuMoverTras)

        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseUp(e)
            mexendo = False
        End Sub

        ''' <summary>
        ''' When mexendo is set, moves the label by the pointer's travel since old_pt and clamps it
        ''' to the parent, just as the panels do in SizeAll mode. Otherwise it does nothing beyond
        ''' the base handling.
        ''' </summary>
        Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseMove(e)

            If mexendo Then
                Dim x, y As Integer

                x = old_pt.X
                y = old_pt.Y

                x = Me.Location.X + (e.X - x)
                y = Me.Location.Y + (e.Y - y)

                If (x) < 0 Then x = 0
                If (x) > pnlPai.Width - Me.Width Then x = pnlPai.Width - Me.Width

                If (y) < 0 Then y = 0
                If (y) > pnlPai.Height - Me.Height Then y = pnlPai.Height - Me.Height

                Me.Location = New Point(x, y)
            End If
        End Sub

        ''' <summary>
        ''' Removing the label from the preview's Controls keeps btnSALVAR from writing it.
        ''' </summary>
        Private Sub mnuApagarOnClick(ByVal sender As Object, ByVal e As EventArgs)
            pnlPai.Controls.Remove(Me)
            Me.Dispose()
        End Sub

        ''' <summary>
        ''' The dialog opens on the current font, and the change applies only on OK. btnSALVAR saves
        ''' Font and ForeColor for every LabelMovel.
        ''' </summary>
        Private Sub mnuFonteOnClick(ByVal sender As Object, ByVal e As EventArgs)
            Using frm As New FontDialog()
                frm.Font = Me.Font

                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Me.Font = frm.Font
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Same pattern for the text colour: seeded from ForeColor and applied only on OK.
        ''' </summary>
        Private Sub mnuCorOnClick(ByVal sender As Object, ByVal e As EventArgs)
            Using frm As New ColorDialog()
                frm.Color = Me.ForeColor

                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Me.ForeColor = frm.Color
                End If
            End Using
        End Sub

        Private Sub mnuTrazerFrente(ByVal sender As Object, ByVal e As EventArgs)
            Me.BringToFront()
        End Sub

        Private Sub mnuMoverTras(ByVal sender As Object, ByVal e As EventArgs)
            Me.SendToBack()
        End Sub

    End Class

#End Region

#Region "Redimensionamento da Tela com Base em Milímetros"

    ''' <summary>
    ''' Centimetres per inch. Every pixel conversion in this form divides screen DPI by this value,
    ''' so stored positions and sizes are in centimetres.
    ''' </summary>
    Private Const CM_PER_INCH As Double = 2.54

    ''' <summary>
    ''' Sizes the preview to the label dimensions in txtLARGURA and txtALTURA, grows the form by
    ''' fixed amounts around it, then recentres it. CDbl raises an exception for text that isn't a
    ''' number, so those boxes must hold numbers first. For example, 10 by 5 cm at 96 DPI gives a
    ''' 377 by 188 px preview and a 410 by 475 px form.
    ''' </summary>
    Private Sub RedimensionaTela()
        Dim graphics As Drawing.Graphics = Me.CreateGraphics()
        Dim Largura, Altura As Integer

        Largura = Math.Floor(graphics.DpiX / CM_PER_INCH * CDbl(Me.txtLARGURA.Text))
        Altura = Math.Floor(graphics.DpiY / CM_PER_INCH * CDbl(Me.txtALTURA.Text))

        Me.Height = Altura + 287
        Me.pnlETIQUETA.Height = Altura

        Me.Width = Largura + 33
        Me.pnlETIQUETA.Width = Largura

        Me.CenterToScreen()
    End Sub

#End Region

#Region "Eventos do Formulário"

    ''' <summary>
    ''' Translation runs before the combos are filled. Filling ends with the layout list, whose
    ''' first entry is then loaded through cboLAYOUT_SelectedIndexChanged.
    ''' </summary>
    Private Sub frmETIQUETAS_CONFIG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AjustaTela()
        EncheCombos()
    End Sub

    Private Sub AjustaTela()
        DLLSessao.TraduzTela(Me, Nothing)
    End Sub

    Private Sub EncheCombos()
        ' Combo de Campos
        Dim util As New Academia.ConfigEtiquetas(DLLSessao)
        ' Display and value members are set before DataSource, so the combo binds to "descricao"
        ' and "id" straight away. The selected value is later read as a TCampoEtiqueta.
        Me.cboCAMPO.DisplayMember = "descricao"
        Me.cboCAMPO.ValueMember = "id"
        Me.cboCAMPO.DataSource = util.RetornaDtTiposCampos()
        Me.cboCAMPO.SelectedIndex = 0

        ' Tipo de Folha
        Dim dt As New DataTable
        dt.Columns.Add("id", GetType(Byte))
        dt.Columns.Add("descricao", GetType(String))
        dt.Rows.Add(CType(Academia.ConfigEtiquetas.TFolha.Carta, Byte), DLLSessao.TraduzPalavra("Carta"))
        dt.Rows.Add(CType(Academia.ConfigEtiquetas.TFolha.A4, Byte), DLLSessao.TraduzPalavra("A4"))
        dt.Rows.Add(CType(Academia.ConfigEtiquetas.TFolha.Personalizado, Byte), DLLSessao.TraduzPalavra("Personalizado"))
        Me.cboTIPO_FOLHA.DisplayMember = "descricao"
        Me.cboTIPO_FOLHA.ValueMember = "id"
        Me.cboTIPO_FOLHA.DataSource = dt
        Me.cboTIPO_FOLHA.SelectedIndex = 0

        ' Orientação
        Me.cboORIENTACAO.DataSource = New String() {DLLSessao.TraduzPalavra("Retrato"), DLLSessao.TraduzPalavra("Paisagem")}
        Me.cboORIENTACAO.SelectedIndex = 0

        ' Layouts
        EncheComboLayouts()
    End Sub

    ''' <summary>
    ''' Reloads every saved layout, sorted by name. With an empty table the index stays -1, which
    ''' cboLAYOUT_SelectedIndexChanged treats as no layout, so editing is disabled.
    ''' </summary>
    Private Sub EncheComboLayouts()
        Dim consultas As New Comum.Consultas(DLLSessao)
        Dim rst As DataTable = consultas.RetornaTabela("select id, nome from etiquetas order by nome")

        Me.cboLAYOUT.DisplayMember = "nome"
        Me.cboLAYOUT.ValueMember = "id"
        Me.cboLAYOUT.DataSource = rst
        If Me.cboLAYOUT.Items.Count > 0 Then Me.cboLAYOUT.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Shows the help text for the chosen field type.
    ''' </summary>
    Private Sub cboCAMPO_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboCAMPO.SelectedIndexChanged
        Dim util As New Academia.ConfigEtiquetas(DLLSessao)
        Me.lblDICA.Text = util.RetornaAjuda(CType(Me.cboCAMPO.SelectedValue, Academia.ConfigEtiquetas.TCampoEtiqueta))
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

#End Region

#Region "Configurações de Página"

    ''' <summary>
    ''' Keeps the three popup panels centred whenever the form changes size, including the resizes
    ''' done by RedimensionaTela.
    ''' </summary>
    Private Sub frmETIQUETAS_CONFIG_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        modPRINCIPAL.CentralizaObjeto(pnlADICIONAR_LAYOUT, Me)
        modPRINCIPAL.CentralizaObjeto(pnlCONFIG_PAGINA, Me)
        modPRINCIPAL.CentralizaObjeto(pnlTEXTO_FIXO, Me)
    End Sub

    Private Sub btnADD_LAYOUT_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD_LAYOUT_FECHAR.Click
        pnlADICIONAR_LAYOUT.Visible = False
    End Sub

    ''' <summary>
    ''' Creates a layout with only the typed name and fixed defaults: an A4 sheet, 10 by 5 cm
    ''' labels, a 2 by 5 grid, 1 cm margins and portrait orientation. On success the list is
    ''' reloaded and the new layout is selected by the ID looked up from its name, which loads it
    ''' into the preview. On failure the popup stays open.
    ''' </summary>
    Private Sub btnADD_LAYOUT_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD_LAYOUT_OK.Click
        Dim util As New Academia.ConfigEtiquetas(DLLSessao)
        Dim etiq As New Academia.ConfigEtiquetas.stuETIQUETA

        etiq.Nome = txtADD_LAYOUT.Text
        etiq.TipoFolha = Academia.ConfigEtiquetas.TFolha.A4
        etiq.EtiquetaAltura = 5.0
        etiq.EtiquetaLargura = 10.0
        etiq.EtiquetasHorizontais = 2
        etiq.EtiquetasVerticais = 5
        etiq.MargemEsquerda = 1.0
        etiq.MargemSuperior = 1.0
        etiq.Paisagem = False

        ' Failures tied to a specific field focus boxes on the page-settings panel, even though
        ' only the name is entered here.
        Dim xRET As Academia.ConfigEtiquetas.ResultadoGravacaoEtiqueta = util.IncluirEtiqueta(etiq)

        If TestaRetornoGravacaoLayout(xRET) Then
            EncheComboLayouts()
            Procura_Item_Combo(Me.cboLAYOUT, util.RetornaID(etiq.Nome).ToString)
            Me.pnlADICIONAR_LAYOUT.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clears any name left from an earlier attempt and brings the popup in front of the preview
    ''' before showing it.
    ''' </summary>
    Private Sub btnNOVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNOVO.Click
        Me.txtADD_LAYOUT.Clear()
        Me.pnlADICIONAR_LAYOUT.BringToFront()
        Me.pnlADICIONAR_LAYOUT.Visible = True
        Me.txtADD_LAYOUT.Focus()
    End Sub

    ''' <summary>
    ''' Turns a save result into a translated warning and focuses the box that holds the bad value.
    ''' It returns True only for OK; a code not listed below returns False without a message.
    ''' </summary>
    Private Function TestaRetornoGravacaoLayout(ByVal xRET As Academia.ConfigEtiquetas.ResultadoGravacaoEtiqueta) As Boolean

        If xRET = Academia.ConfigEtiquetas.ResultadoGravacaoEtiqueta.OK Then Return True

        Select Case xRET

            Case Academia.ConfigEtiquetas.ResultadoGravacaoEtiqueta.NomeVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") + " '" + DLLSessao.TraduzPalavra("Nome") + "' " + DLLSessao.TraduzPalavra("corretamente"), MsgBoxStyle.Exclamation)
                txtADD_LAYOUT.Focus()
                Return False

            Case Academia.ConfigEtiquetas.ResultadoGravacaoEtiqueta.NomeJaExiste
                MsgBox(DLLSessao.TraduzPalavra("Já existe um") + " '" + DLLSessao.TraduzPalavra("Layout") + "' " + DLLSessao.TraduzPalavra("cadastrado com este") + _
                          " '" + DLLSessao.TraduzPalavra("Nome") + "'", MsgBoxStyle.Exclamation)
                txtADD_LAYOUT.Focus()
                Return False

            Case Academia.ConfigEtiquetas.ResultadoGravacaoEtiqueta.NomeCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Nome") + "' " + DLLSessao.TraduzPalavra("possui caracteres inválidos") + vbCrLf + _
                       MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtADD_LAYOUT.Focus()
                Return False

            Case Academia.ConfigEtiquetas.ResultadoGravacaoEtiqueta.FolhaAlturaMenorSeis
                MsgBox(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Folha Altura") + "' " + DLLSessao.TraduzPalavra("deve ser preenchido com um valor maior ou igual a seis"), MsgBoxStyle.Exclamation)
                txtFOLHA_ALTURA.Focus()
                Return False

            Case Academia.ConfigEtiquetas.ResultadoGravacaoEtiqueta.FolhaLarguraMenorIgualZero
                MsgBox(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Folha Largura") + "' " + DLLSessao.TraduzPalavra("deve ser preenchido com um valor maior do que zero"), MsgBoxStyle.Exclamation)
                txtFOLHA_LARGURA.Focus()
                Return False

            Case Academia.ConfigEtiquetas.ResultadoGravacaoEtiqueta.MargemSuperiorMenorZero
                MsgBox(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Margem Superior") + "' " + DLLSessao.TraduzPalavra("deve ser preenchido com um valor maior ou igual a zero"), MsgBoxStyle.Exclamation)
                txtMARGEM_SUPERIOR.Focus()
                Return False

            Case Academia.ConfigEtiquetas.ResultadoGravacaoEtiqueta.MargemEsquerdaMenorZero
                MsgBox(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Margem Esquerda") + "' " + DLLSessao.TraduzPalavra("deve ser preenchido com um valor maior ou igual a zero"), MsgBoxStyle.Exclamation)
                txtMARGEM_ESQUERDA.Focus()
                Return False

            Case Academia.ConfigEtiquetas.ResultadoGravacaoEtiqueta.AlturaMenorIgualZero
                MsgBox(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Altura da Etiqueta") + "' " + DLLSessao.TraduzPalavra("deve ser preenchido com um valor maior do que zero"), MsgBoxStyle.Exclamation)
                txtALTURA.Focus()
                Return False

            Case Academia.ConfigEtiquetas.ResultadoGravacaoEtiqueta.LarguraMenorIgualZero
                MsgBox(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Largura da Etiqueta") + "' " + DLLSessao.TraduzPalavra("deve ser preenchido com um valor maior do que zero"), MsgBoxStyle.Exclamation)
                txtLARGURA.Focus()
                Return False

            Case Academia.ConfigEtiquetas.ResultadoGravacaoEtiqueta.NumeroEtiquetasHorizontalMenorIgualZero
                MsgBox(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Nº de Etiquetas na Horizontal") + "' " + DLLSessao.TraduzPalavra("deve ser preenchido com um valor maior do que zero"), MsgBoxStyle.Exclamation)
                txtETIQUETAS_HORIZONTAL.Focus()
                Return False

            Case Academia.ConfigEtiquetas.ResultadoGravacaoEtiqueta.NumeroEtiquetasVerticalMenorIgualZero
                MsgBox(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Nº de Etiquetas na Vertical") + "' " + DLLSessao.TraduzPalavra("deve ser preenchido com um valor maior do que zero"), MsgBoxStyle.Exclamation)
                txtETIQUETAS_VERTICAL.Focus()
                Return False

            Case Academia.ConfigEtiquetas.ResultadoGravacaoEtiqueta.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
                Return False

            Case Academia.ConfigEtiquetas.ResultadoGravacaoEtiqueta.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
                Return False

        End Select

        Return False
    End Function

#End Region

#Region "Carrega os dados da Etiqueta"

    ''' <summary>
    ''' Asks for confirmation, deletes the selected layout by its ID, reloads the list and rebuilds
    ''' the preview.
    ''' </summary>
    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click

        If Me.cboLAYOUT.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione um item para excluir"), MsgBoxStyle.Exclamation)
            cboLAYOUT.Focus()
        Else

            If MsgBox(DLLSessao.TraduzPalavra("Deseja excluir") + " '" + Me.cboLAYOUT.Text + "'?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                Dim util As New Academia.ConfigEtiquetas(DLLSessao)
                util.ExcluirEtiqueta(Me.cboLAYOUT.SelectedValue)
                Me.EncheComboLayouts()
                ' Called directly so the preview and the enabled state are rebuilt for whatever is
                ' selected after the reload, even if rebinding does not raise
                ' SelectedIndexChanged. With no layouts left, this disables editing and empties
                ' the preview.
                Me.cboLAYOUT_SelectedIndexChanged(sender, e)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Enables the editing controls only when a layout is selected and always empties the preview.
    ''' It then loads the layout's settings into the page-settings boxes and recreates a movable
    ''' control for each stored item.
    ''' </summary>
    Private Sub cboLAYOUT_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboLAYOUT.SelectedIndexChanged
        Dim blnEnableds As Boolean

        If Me.cboLAYOUT.SelectedIndex = -1 Then
            blnEnableds = False
        Else
            blnEnableds = True
        End If

        Me.cboCAMPO.Enabled = blnEnableds
        Me.btnINCLUIR.Enabled = blnEnableds
        Me.lnkCONFIGURAR.Enabled = blnEnableds
        Me.btnSALVAR.Enabled = blnEnableds

        ' Cleared first, so switching or deleting a layout doesn't leave the previous layout's
        ' controls behind.
        Me.pnlETIQUETA.Controls.Clear()
        If blnEnableds Then

            Dim util As New Academia.ConfigEtiquetas(DLLSessao)
            Dim etiq As New Academia.ConfigEtiquetas.stuETIQUETA

            If util.LocalizarEtiqueta(Me.cboLAYOUT.SelectedValue, etiq) Then
                Procura_Item_Combo(Me.cboTIPO_FOLHA, CByte(etiq.TipoFolha).ToString)

                ' Sheet size is filled only for a custom sheet.
                If etiq.TipoFolha = Academia.ConfigEtiquetas.TFolha.Personalizado Then
                    Me.txtFOLHA_ALTURA.Text = Comum.modPUBLICO.AcertaSeparador(etiq.FolhaAltura)
                    Me.txtFOLHA_LARGURA.Text = Comum.modPUBLICO.AcertaSeparador(etiq.FolhaLargura)
                End If

                Me.txtMARGEM_SUPERIOR.Text = Comum.modPUBLICO.AcertaSeparador(etiq.MargemSuperior)
                Me.txtMARGEM_ESQUERDA.Text = Comum.modPUBLICO.AcertaSeparador(etiq.MargemEsquerda)

                Me.txtALTURA.Text = Comum.modPUBLICO.AcertaSeparador(etiq.EtiquetaAltura)
                Me.txtLARGURA.Text = Comum.modPUBLICO.AcertaSeparador(etiq.EtiquetaLargura)

                Me.txtETIQUETAS_HORIZONTAL.Text = etiq.EtiquetasHorizontais.ToString
                Me.txtETIQUETAS_VERTICAL.Text = etiq.EtiquetasVerticais.ToString

                If etiq.Paisagem Then
                    Me.cboORIENTACAO.SelectedIndex = 1
                Else
                    Me.cboORIENTACAO.SelectedIndex = 0
                End If

                ' Runs after txtALTURA and txtLARGURA are filled, because it reads the label size
                ' from those boxes.
                RedimensionaTela()

                Dim itens() As Academia.ConfigEtiquetas.stuETIQUETA_ITEM = util.RetornaItensEtiqueta(Me.cboLAYOUT.SelectedValue)
                Dim graphics As Drawing.Graphics = Me.CreateGraphics()
                Dim cont As Academia.ConfigEtiquetas.stuETIQUETA_ITEM
                Dim ctlNovo As Control

                ' The field type picks the control class: image fields get ImagemMovel, the
                ' barcode gets CodigoBarrasMovel, and everything else gets a LabelMovel. The
                ' content also depends on the type: fixed text keeps its text, colour and font; a
                ' fixed image gets its picture; a barcode gets its digit count; other image fields
                ' show their description as a caption; other fields show their description in the
                ' stored font and colour.
                For Each cont In itens

                    If util.EhCampoImagem(cont.TipoCampo) Then
                        ctlNovo = New ImagemMovel(pnlETIQUETA)
                    Else

                        If cont.TipoCampo = Academia.ConfigEtiquetas.TCampoEtiqueta.CodigoDeBarras Then
                            ctlNovo = New CodigoBarrasMovel(pnlETIQUETA)
                        Else
                            ctlNovo = New LabelMovel(pnlETIQUETA)
                        End If

                    End If

                    If cont.TipoCampo = Academia.ConfigEtiquetas.TCampoEtiqueta.TextoFixo Then
                        ctlNovo.Text = cont.Texto
                        ctlNovo.ForeColor = cont.CorFonte
                        ctlNovo.Font = cont.Fonte
                    Else

                        If cont.TipoCampo = Academia.ConfigEtiquetas.TCampoEtiqueta.ImagemFixa Then
                            ' The DirectCast requires ImagemFixa to be one of the types
                            ' EhCampoImagem accepts, since only then was an ImagemMovel created
                            ' above.
                            DirectCast(ctlNovo, ImagemMovel).SetImage(cont.Imagem)
                        Else

                            If cont.TipoCampo = Academia.ConfigEtiquetas.TCampoEtiqueta.CodigoDeBarras Then
                                DirectCast(ctlNovo, CodigoBarrasMovel).Digitos = cont.QuantidadeDigitos
                            Else

                                If TypeOf (ctlNovo) Is ImagemMovel Then
                                    ' Cast so the caption goes to ImagemMovel's inner label
                                    ' instead of the panel's own Text.
                                    DirectCast(ctlNovo, ImagemMovel).Text = util.RetornaDescricaoControle(cont.TipoCampo)
                                Else
                                    ctlNovo.ForeColor = cont.CorFonte
                                    ctlNovo.Font = cont.Fonte
                                    ctlNovo.Text = util.RetornaDescricaoControle(cont.TipoCampo)
                                End If

                            End If

                        End If

                    End If

                    ' Stored centimetres become pixels; for example, 2.5 cm at 96 DPI is
                    ' Floor(94.49) = 94 px.
                    ctlNovo.Location = New Point(Math.Floor(cont.Esquerda * (graphics.DpiX / CM_PER_INCH)), Math.Floor(cont.Topo * (graphics.DpiX / CM_PER_INCH)))
                    ctlNovo.Size = New Size(Math.Floor(cont.Largura * (graphics.DpiX / CM_PER_INCH)), Math.Floor(cont.Altura * (graphics.DpiX / CM_PER_INCH)))

                    ' Every control in the preview carries its field type in Tag, and btnSALVAR
                    ' reads it back with DirectCast to decide what to store.
                    ctlNovo.Tag = cont.TipoCampo

                    pnlETIQUETA.Controls.Add(ctlNovo)
                    ' Each new control goes to the front, so items loaded in the order A, B, C sit
                    ' in Controls as C, B, A. btnSALVAR walks from the last index down and writes
                    ' them back as A, B, C.
                    ctlNovo.BringToFront()
                Next

            End If

        End If

    End Sub

#End Region

#Region "Configuração da Página da Etiqueta"

    ''' <summary>
    ''' Opens the page-settings popup; its boxes already hold the values loaded with the layout.
    ''' </summary>
    Private Sub lnkCONFIGURAR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCONFIGURAR.LinkClicked
        Me.pnlCONFIG_PAGINA.BringToFront()
        Me.pnlCONFIG_PAGINA.Visible = True
        Me.cboTIPO_FOLHA.Focus()
    End Sub

    ''' <summary>
    ''' The sheet-size boxes are editable only for a custom sheet. For the other types they are
    ''' emptied, and btnPAGINA_OK reads them only for a custom sheet.
    ''' </summary>
    Private Sub cboTIPO_FOLHA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTIPO_FOLHA.SelectedIndexChanged
        If Me.cboTIPO_FOLHA.SelectedIndex = CType(Academia.ConfigEtiquetas.TFolha.Personalizado, Integer) Then
            Me.txtFOLHA_ALTURA.Enabled = True
            Me.txtFOLHA_LARGURA.Enabled = True
        Else
            Me.txtFOLHA_ALTURA.Enabled = False
            Me.txtFOLHA_ALTURA.Text = ""
            Me.txtFOLHA_LARGURA.Enabled = False
            Me.txtFOLHA_LARGURA.Text = ""
        End If
    End Sub

    Private Sub btnPAGINA_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPAGINA_FECHAR.Click
        Me.pnlCONFIG_PAGINA.Visible = False
    End Sub

    ''' <summary>
    ''' Rebuilds the layout record from the popup and saves it under the selected ID. Each TryParse
    ''' writes 0 when the text doesn't parse, so a blank or bad box is sent as 0; the count boxes
    ''' take a Byte, so "300" also becomes 0. On success the preview is resized to the new label
    ''' size and the popup closes; otherwise TestaRetornoGravacaoLayout warns and the popup stays
    ''' open.
    ''' </summary>
    Private Sub btnPAGINA_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPAGINA_OK.Click

        Dim util As New Academia.ConfigEtiquetas(DLLSessao)
        Dim etiq As New Academia.ConfigEtiquetas.stuETIQUETA

        etiq.Nome = Me.cboLAYOUT.Text
        etiq.TipoFolha = CByte(Me.cboTIPO_FOLHA.SelectedValue)

        If etiq.TipoFolha = Academia.ConfigEtiquetas.TFolha.Personalizado Then
            Double.TryParse(Me.txtFOLHA_ALTURA.Text, etiq.FolhaAltura)
            Double.TryParse(Me.txtFOLHA_LARGURA.Text, etiq.FolhaLargura)
        End If

        Double.TryParse(Me.txtMARGEM_SUPERIOR.Text, etiq.MargemSuperior)
        Double.TryParse(Me.txtMARGEM_ESQUERDA.Text, etiq.MargemEsquerda)

        Double.TryParse(Me.txtALTURA.Text, etiq.EtiquetaAltura)
        Double.TryParse(Me.txtLARGURA.Text, etiq.EtiquetaLargura)

        Byte.TryParse(Me.txtETIQUETAS_HORIZONTAL.Text, etiq.EtiquetasHorizontais)
        Byte.TryParse(Me.txtETIQUETAS_VERTICAL.Text, etiq.EtiquetasVerticais)

        If Me.cboORIENTACAO.SelectedIndex = 1 Then
            etiq.Paisagem = True
        Else
            etiq.Paisagem = False
        End If

        Dim xRET As Academia.ConfigEtiquetas.ResultadoGravacaoEtiqueta = util.AlterarEtiqueta(Me.cboLAYOUT.SelectedValue, etiq)

        If TestaRetornoGravacaoLayout(xRET) Then
            Me.RedimensionaTela()
            Me.pnlCONFIG_PAGINA.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Normalises the text with AcertaSeparador when the box loses focus. The same
    ''' normalise-then-truncate step is repeated for each measurement box below.
    ''' </summary>
    Private Sub txtFOLHA_ALTURA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFOLHA_ALTURA.LostFocus
        With Me.txtFOLHA_ALTURA
            .Text = Comum.modPUBLICO.AcertaSeparador(.Text)
            ' Keeps only the first five characters, so "123456" becomes "12345".
            If .Text.Length > 5 Then .Text = .Text.Substring(0, 5)
        End With
    End Sub

    Private Sub txtFOLHA_LARGURA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFOLHA_LARGURA.LostFocus
        With Me.txtFOLHA_LARGURA
            .Text = Comum.modPUBLICO.AcertaSeparador(.Text)
            If .Text.Length > 5 Then .Text = .Text.Substring(0, 5)
        End With
    End Sub

    Private Sub txtMARGEM_SUPERIOR_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMARGEM_SUPERIOR.LostFocus
        With Me.txtMARGEM_SUPERIOR
            .Text = Comum.modPUBLICO.AcertaSeparador(.Text)
            If .Text.Length > 5 Then .Text = .Text.Substring(0, 5)
        End With
    End Sub

    Private Sub txtMARGEM_ESQUERDA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMARGEM_ESQUERDA.LostFocus
        With Me.txtMARGEM_ESQUERDA
            .Text = Comum.modPUBLICO.AcertaSeparador(.Text)
            If .Text.Length > 5 Then .Text = .Text.Substring(0, 5)
        End With
    End Sub

    Private Sub txtALTURA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtALTURA.LostFocus
        With Me.txtALTURA
            .Text = Comum.modPUBLICO.AcertaSeparador(.Text)
            If .Text.Length > 5 Then .Text = .Text.Substring(0, 5)
        End With
    End Sub

    Private Sub txtLARGURA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLARGURA.LostFocus
        With Me.txtLARGURA
            .Text = Comum.modPUBLICO.AcertaSeparador(.Text)
            If .Text.Length > 5 Then .Text = .Text.Substring(0, 5)
        End With
    End Sub

    ''' <summary>
    ''' Replaces the text with its integer value, so "abc", "" and "2.5" all become "0", and " 4"
    ''' becomes "4". The same rule applies to the vertical count below.
    ''' </summary>
    Private Sub txtETIQUETAS_HORIZONTAL_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtETIQUETAS_HORIZONTAL.LostFocus
        Dim iVal As Integer = 0
        Integer.TryParse(Me.txtETIQUETAS_HORIZONTAL.Text, iVal)
        Me.txtETIQUETAS_HORIZONTAL.Text = iVal.ToString
    End Sub

    Private Sub txtETIQUETAS_VERTICAL_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtETIQUETAS_VERTICAL.LostFocus
        Dim iVal As Integer = 0
        Integer.TryParse(Me.txtETIQUETAS_VERTICAL.Text, iVal)
        Me.txtETIQUETAS_VERTICAL.Text = iVal.ToString
    End Sub

    ''' <summary>
    ''' Adds a field to the preview. Fixed text is typed in a popup first, a fixed image is picked
    ''' from a file, and any other type is placed at once with its description as a caption. New
    ''' controls start at (10, 10) with their class's default size and carry the type in Tag, like
    ''' loaded ones.
    ''' </summary>
    Private Sub btnINCLUIR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnINCLUIR.Click
        Dim tipo As Academia.ConfigEtiquetas.TCampoEtiqueta = CByte(Me.cboCAMPO.SelectedValue)
        Dim util As New Academia.ConfigEtiquetas(DLLSessao)

        If tipo = Academia.ConfigEtiquetas.TCampoEtiqueta.TextoFixo Then

            Me.txtTEXTO_FIXO.Clear()
            Me.pnlTEXTO_FIXO.BringToFront()
            Me.pnlTEXTO_FIXO.Visible = True
            Me.txtTEXTO_FIXO.Focus()

        ElseIf tipo = Academia.ConfigEtiquetas.TCampoEtiqueta.ImagemFixa Then

            ' If Image.FromFile fails, the error is logged and reported, and nothing is added,
            ' because the exception comes before Controls.Add.
            Using Dialog As New OpenFileDialog

                Dialog.Filter = DLLSessao.TraduzPalavra("Imagens") + "|*.bmp;*.jpg;*.jpeg;*.png;*gif|" + DLLSessao.TraduzPalavra("Todos os arquivos") + "|*.*"

                If Dialog.ShowDialog = Windows.Forms.DialogResult.OK Then

                    Try
                        Dim img As New ImagemMovel(pnlETIQUETA)
                        img.Location = New Point(10, 10)
                        img.Tag = tipo
                        img.SetImage(Image.FromFile(Dialog.FileName))
                        Me.pnlETIQUETA.Controls.Add(img)
                        img.BringToFront()
                    Catch ex As Exception
                        GravaErro(ex)
                        MsgBox(DLLSessao.TraduzPalavra("Falha ao abrir imagem"), MsgBoxStyle.Critical)
                    End Try

                End If
            End Using

        Else
            Dim ctlNovo As Control

            ' The barcode is checked before EhCampoImagem, the reverse of the loader's order; both
            ' give the same class only while the barcode is not one of the image types.
            If tipo = Academia.ConfigEtiquetas.TCampoEtiqueta.CodigoDeBarras Then
                ctlNovo = New CodigoBarrasMovel(pnlETIQUETA)

            Else

                If util.EhCampoImagem(tipo) Then
                    ctlNovo = New ImagemMovel(pnlETIQUETA)
                Else
                    ctlNovo = New LabelMovel(pnlETIQUETA)
                End If

            End If

            ' An ImagemMovel's caption must go through its own Text property to reach the inner
            ' label.
            If TypeOf (ctlNovo) Is ImagemMovel Then
                DirectCast(ctlNovo, ImagemMovel).Text = util.RetornaDescricaoControle(tipo)
            Else
                ctlNovo.Text = util.RetornaDescricaoControle(tipo)
            End If

            ctlNovo.Location = New Point(10, 10)
            ctlNovo.Tag = tipo
            pnlETIQUETA.Controls.Add(ctlNovo)
            ctlNovo.BringToFront()
        End If

    End Sub

    Private Sub btnTEXTO_FIXO_CANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTEXTO_FIXO_CANCELAR.Click
        Me.pnlTEXTO_FIXO.Visible = False
    End Sub

    ''' <summary>
    ''' Completes the fixed-text add. Blank or whitespace-only text is refused, as is text that
    ''' TestaAntiSQLInjection flags; otherwise a LabelMovel tagged TextoFixo is added at (10, 10) in
    ''' the default black font and the popup closes.
    ''' </summary>
    Private Sub btnTEXTO_FIXO_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTEXTO_FIXO_OK.Click
        Dim consultas As New Comum.Consultas(DLLSessao)

        If String.IsNullOrEmpty(Me.txtTEXTO_FIXO.Text.Trim) Then
            MsgBox("Você deve preencher o campo Texto Fixo", MsgBoxStyle.Exclamation)
            Me.txtTEXTO_FIXO.Focus()
        ElseIf consultas.TestaAntiSQLInjection(Me.txtTEXTO_FIXO.Text) Then
            MsgBox("O campo Texto Fixo contém caracteres inválidos", MsgBoxStyle.Exclamation)
            Me.txtTEXTO_FIXO.Focus()
        Else
            Dim label As New LabelMovel(pnlETIQUETA)

            label.Text = Me.txtTEXTO_FIXO.Text
            label.Tag = Academia.ConfigEtiquetas.TCampoEtiqueta.TextoFixo
            label.Location = New Point(10, 10)

            Me.pnlETIQUETA.Controls.Add(label)
            label.BringToFront()
            Me.pnlTEXTO_FIXO.Visible = False
        End If

    End Sub

#End Region

#Region "Gravação da Etiqueta"

    ''' <summary>
    ''' Saves by replacing: all of the layout's stored items are deleted, then one item is written
    ''' for each control now in the preview. Pixels are turned back into centimetres with the screen
    ''' DPI; for example, 94 px at 96 DPI is 94 / 37.795 ≈ 2.487 cm.
    ''' </summary>
    Private Sub btnSALVAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSALVAR.Click
        Dim util As New Academia.ConfigEtiquetas(DLLSessao)
        ' The save button is enabled only while a layout is selected, so SelectedValue holds that
        ' layout's ID here.
        Dim etiqueta_id As Integer = Me.cboLAYOUT.SelectedValue
        Dim gCAM As Drawing.Graphics = Me.CreateGraphics()

        util.ApagarItensEtiqueta(etiqueta_id)

        ' Walks from the last index down, so the back-most control is written first and the
        ' front-most last, matching the order the loader rebuilds.
        For c As Integer = pnlETIQUETA.Controls.Count - 1 To 0 Step -1
            Dim cont As Control = pnlETIQUETA.Controls(c)

            Dim etiq As New Academia.ConfigEtiquetas.stuETIQUETA_ITEM
            etiq.EtiquetaID = etiqueta_id
            etiq.TipoCampo = DirectCast(cont.Tag, Academia.ConfigEtiquetas.TCampoEtiqueta)
            etiq.Esquerda = cont.Location.X / (gCAM.DpiX / CM_PER_INCH)
            etiq.Topo = cont.Location.Y / (gCAM.DpiY / CM_PER_INCH)
            etiq.Largura = cont.Size.Width / (gCAM.DpiX / CM_PER_INCH)
            etiq.Altura = cont.Size.Height / (gCAM.DpiY / CM_PER_INCH)

            ' These checks mirror the classes the loader creates. A fixed image takes the
            ' ImagemMovel's picture, a barcode takes its digit count, and every non-image field
            ' takes its font and colour. Only fixed text also keeps its text, since other fields
            ' display their description.
            If etiq.TipoCampo = Academia.ConfigEtiquetas.TCampoEtiqueta.ImagemFixa Then
                etiq.Imagem = DirectCast(cont, ImagemMovel).BackgroundImage

            ElseIf etiq.TipoCampo = Academia.ConfigEtiquetas.TCampoEtiqueta.CodigoDeBarras Then
                etiq.QuantidadeDigitos = DirectCast(cont, CodigoBarrasMovel).Digitos

            Else

                If util.EhCampoImagem(etiq.TipoCampo) = False Then
                    Dim label As LabelMovel = DirectCast(cont, LabelMovel)
                    etiq.Fonte = label.Font
                    etiq.CorFonte = label.ForeColor

                    If etiq.TipoCampo = Academia.ConfigEtiquetas.TCampoEtiqueta.TextoFixo Then etiq.Texto = label.Text

                End If

            End If

            util.IncluirItemEtiqueta(etiqueta_id, etiq)
            etiq = Nothing

        Next c

        MsgBox(DLLSessao.TraduzPalavra("Layout salvo com êxito"), MsgBoxStyle.Information)
    End Sub

#End Region


End Class
