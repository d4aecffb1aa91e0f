' Builds the process-editing form's flowchart. On load it sizes the window, fills the relay,
' camera and warning-type combos, lists the seven action types in a tree, and draws a start and a
' stop ellipse joined by a link. CarregaDados then rebuilds a saved process: it inserts one
' rectangle per stored action and appends that action's settings to lstConfigs, while a
' PararProcesso item moves the stop ellipse. Each inserted node stores the current cont as a
' hidden number on its first connector, and the matching lstConfigs entry records that same
' number. Rectangles are spliced in just above the stop ellipse, so CarregaDados needs the two
' ellipses from Load to exist first.
Imports Galnelia.Academia
Imports System.ComponentModel
Imports Dalssoft.DiagramNet
Imports Galnelia.ControlsNet

Partial Public Class frmPROCESSOS_DADOS
    Inherits System.Windows.Forms.Form

#Region "Métodos Públicos"

    Private Sub frmPROCESSOS_DADOS_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Sets the flag that AjustaTela reads during Load, so it only has an effect when called before
    ''' the form loads. The form then opens maximized instead of being sized against the main form.
    ''' </summary>
    Public Sub NaoAtualizarTelaCadastro()
        mNaoAtualizarTelaCadastro = True
    End Sub

    ''' <summary>
    ''' Runs after Load, once the diagram has its displayed width, so centering here uses the final
    ''' size.
    ''' </summary>
    Private Sub frmPROCESSOS_DADOS_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        For Each el As BaseElement In dgmFLUXOGRAMA.Document.Elements
            If TypeOf el Is ElipseNode Then
                Dim elipse As ElipseNode = CType(el, ElipseNode)
                ' The start ellipse is always recentered, and the stop ellipse only for a new
                ' process (ProcessoID 0). For an edited process, CarregaDados has already placed
                ' the stop ellipse at its saved position.
                If elipse.Label.Text <> palavra_parar_processo Or Me.ProcessoID = 0 Then
                    ' Only X changes. The 65 is half the 130-pixel node width, so on a 600-pixel
                    ' diagram the ellipse goes to X 235 and spans 235 to 365, centered on 300. The
                    ' label is positioned separately, so it is moved too.
                    elipse.Location = New Point((Me.dgmFLUXOGRAMA.Width \ 2) - 65, elipse.Location.Y)
                    elipse.Label.Location = elipse.Location
                End If
            End If
        Next

    End Sub

    Private Sub frmPROCESSOS_DADOS_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        AjustaTela()
        EncheCombos()
    End Sub

    Private Sub EncheCombos()

        Dim objConsultaGD As New Comum.Consultas(DLLSessao)
        Dim dtbConsultas As DataTable

        ' Each combo shows the descricao column and returns the id column as its value.
        dtbConsultas = objConsultaGD.RetornaTabela("select id, descricao from equips_especiais order by descricao", 0, False)
        cboCFG_RELE_EQUIPAMENTO.DataSource = dtbConsultas
        cboCFG_RELE_EQUIPAMENTO.DisplayMember = "descricao"
        cboCFG_RELE_EQUIPAMENTO.ValueMember = "id"

        dtbConsultas = objConsultaGD.RetornaTabela("select id, descricao from cameras order by descricao", 0, False)
        cboCFG_GRAVAR_IMAGEM_CAMERA.DataSource = dtbConsultas
        cboCFG_GRAVAR_IMAGEM_CAMERA.DisplayMember = "descricao"
        cboCFG_GRAVAR_IMAGEM_CAMERA.ValueMember = "id"

        ' The warning type combo is bound to two fixed strings, so its value is the text itself.
        cboCFG_GRAVAR_AVISO_TIPO.DataSource = New String() {"Normal", "Urgente"}

    End Sub

    Private Sub AjustaTela()

        ' Unless NaoAtualizarTelaCadastro was called, the form is pinned top-left and made 25
        ' pixels narrower and 130 pixels shorter than the main form.
        If Not Me.mNaoAtualizarTelaCadastro Then

            Me.Location = New Point(0, 0)
            Me.Size = New Size(My.Forms.frmPRINCIPAL.Width - 25, My.Forms.frmPRINCIPAL.Height - 130)

        Else

            Me.WindowState = FormWindowState.Maximized

        End If

        Me.Text &= " " & DLLSessao.TraduzPalavra("Processos", False, False)
        lblDICA.Text = ""

        ImageList1.Images.Add(My.Resources.acao)

        Me.tvwACOES.Nodes.Add("Ação")

        ' Each child node carries its action type in Tag, so a selected node identifies its action
        ' without reading its text.
        Me.tvwACOES.Nodes(0).Nodes.Add(New TreeNode(palavra_acionar_rele) With {.Tag = Processos.TiposAcoes.AcionarRele})
        Me.tvwACOES.Nodes(0).Nodes.Add(New TreeNode(palavra_aguardar_segundos) With {.Tag = Processos.TiposAcoes.AguardarSegundos})
        Me.tvwACOES.Nodes(0).Nodes.Add(New TreeNode(palavra_enviar_email) With {.Tag = Processos.TiposAcoes.EnviarEmail})
        Me.tvwACOES.Nodes(0).Nodes.Add(New TreeNode(palavra_enviar_sms) With {.Tag = Processos.TiposAcoes.EnviarSMS})
        Me.tvwACOES.Nodes(0).Nodes.Add(New TreeNode(palavra_gravar_aviso) With {.Tag = Processos.TiposAcoes.GravarAviso})
        Me.tvwACOES.Nodes(0).Nodes.Add(New TreeNode(palavra_gravar_imagem) With {.Tag = Processos.TiposAcoes.GravarImagem})
        Me.tvwACOES.Nodes(0).Nodes.Add(New TreeNode(palavra_executar_programa) With {.Tag = Processos.TiposAcoes.ExecutarPrograma})

        Me.tvwACOES.ExpandAll()

        Me.dgmFLUXOGRAMA.Document.LinkType = Dalssoft.DiagramNet.LinkType.Straight

        'Insere as primeiras elipses
        Me.InsereElipse(palavra_inicio)
        ' The start ellipse gets Y 0 and no link. The stop ellipse lands 70 pixels below it and is
        ' linked to it, forming the chain that InsereRetangulo later splits.
        Me.InsereElipse(palavra_parar_processo)

    End Sub

    Public Sub CarregaDados(xID As Integer)

        Dim objProcessos As New Processos(DLLSessao)
        Dim objUsuarios As New Comum.Usuarios(DLLSessao)
        Dim dtbProcesso As Processos.stuPROCESSO = Nothing
        Dim stuItens() As Processos.stuITEM_PROCESSO

        ' The diagram stays hidden while nodes are added and moved. It is shown again at the end
        ' whether or not the process was found.
        Me.dgmFLUXOGRAMA.Visible = False

        ' When the process is not found, nothing else changes: the form stays in its new-record
        ' state and ProcessoID is untouched.
        If objProcessos.LocalizarProcesso(xID, dtbProcesso) Then

            Me.ProcessoID = xID

            Me.txtDESCRICAO.Text = dtbProcesso.Descricao

            stuItens = objProcessos.RetornaItensProcesso(Me.ProcessoID)

            ' Each rectangle keeps its saved Esquerda and Topo, so the stop ellipse is not pushed
            ' down here.
            For Each item As Processos.stuITEM_PROCESSO In stuItens

                Select Case item.Tipo

                    Case Processos.TiposAcoes.AcionarRele
                        Me.InsereRetangulo(palavra_acionar_rele, item.Esquerda, item.Topo)
                        ' Grows the array by one slot, because the new upper bound equals the old
                        ' length. This requires lstConfigs to be an array rather than Nothing.
                        ReDim Preserve lstConfigs(lstConfigs.Length)
                        ' Numero is cont - 1, the number InsereRetangulo just wrote onto the new
                        ' rectangle's first connector.
                        Me.lstConfigs(lstConfigs.Length - 1) = New stConfigItem With {.Numero = (Me.cont - 1).ToString, .EstruturaConfig = objProcessos.RetornaConfigAcaoAcionarRele(item.Config)}
                    Case Processos.TiposAcoes.AguardarSegundos
                        Me.InsereRetangulo(palavra_aguardar_segundos, item.Esquerda, item.Topo)
                        ReDim Preserve lstConfigs(lstConfigs.Length)
                        ' The wait action takes item.Config as is, while every other action
                        ' converts it through its own Processos method.
                        Me.lstConfigs(lstConfigs.Length - 1) = New stConfigItem With {.Numero = (Me.cont - 1).ToString, .EstruturaConfig = item.Config}
                    Case Processos.TiposAcoes.EnviarEmail
                        Me.InsereRetangulo(palavra_enviar_email, item.Esquerda, item.Topo)
                        ReDim Preserve lstConfigs(lstConfigs.Length)
                        Me.lstConfigs(lstConfigs.Length - 1) = New stConfigItem With {.Numero = (Me.cont - 1).ToString, .EstruturaConfig = objProcessos.RetornaConfigAcaoEnviarEmail(item.Config)}
                    Case Processos.TiposAcoes.EnviarSMS
                        Me.InsereRetangulo(palavra_enviar_sms, item.Esquerda, item.Topo)
                        ReDim Preserve lstConfigs(lstConfigs.Length)
                        Me.lstConfigs(lstConfigs.Length - 1) = New stConfigItem With {.Numero = (Me.cont - 1).ToString, .EstruturaConfig = objProcessos.RetornaConfigAcaoEnviarSMS(item.Config)}
                    Case Processos.TiposAcoes.GravarAviso
                        Me.InsereRetangulo(palavra_gravar_aviso, item.Esquerda, item.Topo)
                        ReDim Preserve lstConfigs(lstConfigs.Length)
                        Me.lstConfigs(lstConfigs.Length - 1) = New stConfigItem With {.Numero = (Me.cont - 1).ToString, .EstruturaConfig = objProcessos.RetornaConfigAcaoGravarEvento(item.Config)}
                    Case Processos.TiposAcoes.GravarImagem
                        Me.InsereRetangulo(palavra_gravar_imagem, item.Esquerda, item.Topo)
                        ReDim Preserve lstConfigs(lstConfigs.Length)
                        Me.lstConfigs(lstConfigs.Length - 1) = New stConfigItem With {.Numero = (Me.cont - 1).ToString, .EstruturaConfig = objProcessos.RetornaConfigAcaoGravarImagem(item.Config)}
                    Case Processos.TiposAcoes.ExecutarPrograma
                        Me.InsereRetangulo(palavra_executar_programa, item.Esquerda, item.Topo)
                        ReDim Preserve lstConfigs(lstConfigs.Length)
                        Me.lstConfigs(lstConfigs.Length - 1) = New stConfigItem With {.Numero = (Me.cont - 1).ToString, .EstruturaConfig = objProcessos.RetornaConfigAcaoExecutaPrograma(item.Config)}
                    ' A PararProcesso item holds the saved position of the stop ellipse. The start
                    ' ellipse keeps its computed position.
                    Case Processos.TiposAcoes.PararProcesso
                        For Each element As BaseElement In Me.dgmFLUXOGRAMA.Document.Elements
                            If TypeOf element Is ElipseNode Then
                                If DirectCast(element, ElipseNode).Label.Text = palavra_parar_processo Then
                                    element.Location = New Point(item.Esquerda, item.Topo)
                                    ' The label is positioned independently of the node, so it
                                    ' must follow the ellipse to its saved point.
                                    DirectCast(element, ElipseNode).Label.Location = element.Location
                                End If
                            End If
                        Next

                End Select

            Next

            ' Shows the creator's name with the creation time in day/month/year 24-hour format.
            Me.txtINCLUIDO.Text = objUsuarios.RetornaNome(dtbProcesso.ControleReg.CriacaoIDUsuario) & " - " & dtbProcesso.ControleReg.CriacaoData.ToString("dd/MM/yyyy HH:mm:ss")

            ' A zero AlteracaoIDUsuario means the record was never altered, so txtALTERADO is left
            ' as it was.
            If dtbProcesso.ControleReg.AlteracaoIDUsuario <> 0 Then
                Me.txtALTERADO.Text = objUsuarios.RetornaNome(dtbProcesso.ControleReg.AlteracaoIDUsuario) & " - " & dtbProcesso.ControleReg.AlteracaoData.ToString("dd/MM/yyyy HH:mm:ss")
            End If

            Me.pnlUSUARIOS.Visible = True
            Me.lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar", False, False)
            Me.txtDESCRICAO.Focus()

            Dim objRestricoes As New Galnelia.Comum.RestricoesCadastros(DLLSessao)
            ' Saving is disabled when the restriction check reports that this user may not alter
            ' process records.
            Me.cmdCONCLUIR.Enabled = Not objRestricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Galnelia.Comum.RestricoesCadastros.TiposTelasCadastro.Processos, Galnelia.Comum.RestricoesCadastros.TiposAcao.Alterar)

        End If

        Me.dgmFLUXOGRAMA.Visible = True

    End Sub

    Private Sub InsereElipse(ByVal Texto As String)

        Dim Topo As Integer

        ' An empty diagram puts the node at Y 0. Otherwise it goes 70 pixels below the last
        ' element added, which after the start ellipse gives the stop ellipse Y 70.
        If Me.dgmFLUXOGRAMA.Document.Elements.Count = 0 Then
            Topo = 0
        Else
            Topo = dgmFLUXOGRAMA.Document.Elements.Item(Me.dgmFLUXOGRAMA.Document.Elements.Count - 1).Location.Y + 70
        End If

        InsereElipse(Texto, (Me.dgmFLUXOGRAMA.Width \ 2) - 65, Topo)

    End Sub

    ''' <summary>
    ''' Builds a 130 by 50 light green ellipse whose read-only label sits at the same point, and
    ''' makes all four connector labels read-only.
    ''' </summary>
    Private Sub InsereElipse(ByVal Texto As String, ByVal Esquerda As Integer, ByVal Topo As Integer)

        Dim Elipse As New ElipseNode(Esquerda, Topo, 130, 50)
        Elipse.FillColor1 = Color.FromArgb(220, 255, 220)
        Elipse.FillColor2 = Color.FromArgb(220, 255, 220)
        Elipse.Label.Text = Texto
        Elipse.Label.ReadOnly = True
        Elipse.Label.Size = New Size(130, 50)
        Elipse.Label.Location = New Point(Esquerda, Topo)
        For i As Integer = 0 To 3
            CType(Elipse.Connectors(i), RectangleElement).Label.ReadOnly = True
        Next

        ' The first connector's hidden label stores cont as the node's sequence number. cont is
        ' then advanced so the next node gets a new number.
        CType(Elipse.Connectors(0), RectangleElement).Label.Text = cont.ToString
        CType(Elipse.Connectors(0), RectangleElement).Label.Visible = False
        Me.cont += 1

        Me.dgmFLUXOGRAMA.Document.AddElement(Elipse)

        'cria links automaticamente
        If Topo <> 0 Then
            ' Topo 0 marks the first ellipse. Any other value links connector 1 of element 0 to
            ' connector 0 of element 1, which assumes those two elements are the start and stop
            ' ellipses.
            Dim e1, e2 As NodeElement
            e1 = CType(Me.dgmFLUXOGRAMA.Document.Elements.Item(0), NodeElement)
            e2 = CType(Me.dgmFLUXOGRAMA.Document.Elements.Item(1), NodeElement)
            Me.dgmFLUXOGRAMA.Document.AddLink(e1.Connectors(1), e2.Connectors(0))
        End If

        ' Runs after each insertion so the link just added also gets read-only labels.
        Me.CorrigeLinks()

    End Sub

    Private Sub InsereRetangulo(ByVal Texto As String)

        Me.InsereRetangulo(Texto, (Me.dgmFLUXOGRAMA.Width \ 2) - 65, -1)

    End Sub

    ''' <summary>
    ''' Topo -1 means: append below the last rectangle and push the stop ellipse down. Any other
    ''' Topo places the rectangle exactly there, as CarregaDados does with saved positions.
    ''' </summary>
    Private Sub InsereRetangulo(ByVal Texto As String, ByVal Esquerda As Integer, ByVal Topo As Integer)

        'Pega a última elipse
        Dim LastElipse As ElipseNode = Nothing
        ' Searching from the end finds the most recently added ellipse, which after AjustaTela is
        ' the stop ellipse.
        For i As Integer = Me.dgmFLUXOGRAMA.Document.Elements.Count - 1 To 0 Step -1
            If TypeOf Me.dgmFLUXOGRAMA.Document.Elements(i) Is ElipseNode Then
                LastElipse = DirectCast(Me.dgmFLUXOGRAMA.Document.Elements(i), ElipseNode)
                Exit For
            End If
        Next

        'Pega o último retangulo
        Dim LastRect As NodeElement = Nothing
        ' Takes the last node other than that ellipse, skipping links; with no rectangles yet,
        ' this is the start ellipse. The code below dereferences both results, so both ellipses
        ' must already exist.
        For i As Integer = Me.dgmFLUXOGRAMA.Document.Elements.Count - 1 To 0 Step -1
            If TypeOf Me.dgmFLUXOGRAMA.Document.Elements(i) Is NodeElement And i <> Me.dgmFLUXOGRAMA.Document.Elements.IndexOf(LastElipse) Then
                LastRect = DirectCast(Me.dgmFLUXOGRAMA.Document.Elements(i), NodeElement)
                Exit For
            End If
        Next

        ' Example: start at Y 0 and stop at Y 70. The first rectangle goes to 70 and the stop
        ' moves to 140; a second rectangle goes to 140 and the stop moves to 210.
        If Topo = -1 Then
            'Move a elipse
            LastElipse.Location = New Point(LastElipse.Location.X, LastElipse.Location.Y + 70)
            LastElipse.Label.Location = New Point(LastElipse.Label.Location.X, LastElipse.Label.Location.Y + 70)
            Topo = LastRect.Location.Y + 70
        End If

        Dim Rect As New RectangleNode(Esquerda, Topo, 130, 50)
        Rect.FillColor1 = Me.BackColor
        Rect.FillColor2 = Me.BackColor
        Rect.Label.Text = Texto
        Rect.Label.ReadOnly = True
        Rect.Label.Size = New Size(130, 50)
        Rect.Label.Location = New Point(Esquerda, Topo)
        For i As Integer = 0 To 3
            CType(Rect.Connectors(i), RectangleElement).Label.ReadOnly = True
        Next
        CType(Rect.Connectors(0), RectangleElement).Label.Text = cont.ToString
        CType(Rect.Connectors(0), RectangleElement).Label.Visible = False
        Me.cont += 1

        Me.dgmFLUXOGRAMA.Document.AddElement(Rect)

        'Remove os links diretos da última elipse no último retangulo
        For i As Integer = LastRect.Connectors(1).Links.Count - 1 To 0 Step -1
            ' Counting down keeps deletions from shifting indexes still to be visited. This
            ' removes the old link from LastRect into the stop ellipse.
            Me.dgmFLUXOGRAMA.Document.DeleteLink(LastRect.Connectors(1).Links(i))
        Next
        For i As Integer = CType(LastElipse, NodeElement).Connectors(0).Links.Count - 1 To 0 Step -1
            Me.dgmFLUXOGRAMA.Document.DeleteLink(CType(LastElipse, NodeElement).Connectors(0).Links(i))
        Next

        ' Splices the rectangle into the chain: previous node, then the new rectangle, then the
        ' stop ellipse.
        Me.dgmFLUXOGRAMA.Document.AddLink(LastRect.Connectors(1), CType(Rect, NodeElement).Connectors(0))
        Me.dgmFLUXOGRAMA.Document.AddLink(CType(Rect, NodeElement).Connectors(1), CType(LastElipse, NodeElement).Connectors(0))

        Me.CorrigeLinks()

    End Sub

    ''' <summary>
    ''' Makes every straight link's label and both of its connector labels read-only. It walks all
    ''' elements, so repeated calls just reapply the same setting.
    ''' </summary>
    Private Sub CorrigeLinks()

        For Each el As BaseElement In dgmFLUXOGRAMA.Document.Elements
            If TypeOf el Is StraightLinkElement Then
                Dim l As StraightLinkElement = CType(el, StraightLinkElement)
                l.Label.ReadOnly = True
                CType(l.Connector1, RectangleElement).Label.ReadOnly = True
                CType(l.Connector2, RectangleElement).Label.ReadOnly = True
            End If
        Next

    End Sub

    ''' <summary>
    ''' Shows the hint panel with the double-click instruction whenever the pointer enters the
    ''' action tree.
    ''' </summary>
    Private Sub tvwACOES_MouseEnter(sender As Object, e As System.EventArgs) Handles tvwACOES.MouseEnter
        Me.pnlDICA.Visible = True
        lblDICA.Text = "Para incluir itens no processo, clique duas vezes no item desejado"
    End Sub

#End Region

End Class
