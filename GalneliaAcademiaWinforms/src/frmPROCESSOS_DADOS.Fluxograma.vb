' Lets the user build a process as a flowchart on a DiagramNet canvas, configure each step, and
' save it as an ordered list of steps. Double-clicking an action in the tree adds a rectangle, or
' an ellipse for stopping, and for rectangles appends a slot to lstConfigs. A slot and its shape
' are tied by text: the slot's Numero must equal the label text of the shape's first connector.
' Double-clicking a rectangle finds its slot and opens that action's settings panel, with the slot
' index kept in the panel's Tag. On confirm, ProcuraOrdem fills lstOrdem from the diagram, the
' process header is saved, and all its stored steps are deleted and written again from the shapes
' and slots.
Imports Galnelia.Academia
Imports Galnelia.Comum.EventosRegistros
Imports Galnelia.Comum.Processos
Imports Galnelia.Comum.Mensagem
Imports Dalssoft.DiagramNet
Imports System.Drawing.Drawing2D

Partial Public Class frmPROCESSOS_DADOS
    Inherits System.Windows.Forms.Form

#Region "Método"

    Private Sub tvwACOES_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwACOES.NodeMouseDoubleClick

        ' Nodes without a Tag do nothing, so only nodes carrying a TiposAcoes value add shapes.
        If e.Node.Tag Is Nothing Then
            Return
        End If

        Select Case CType(e.Node.Tag, Processos.TiposAcoes)
            Case Processos.TiposAcoes.AcionarRele

                InsereRetangulo(Me.palavra_acionar_rele)

                ' ReDim Preserve grows lstConfigs by one slot and keeps the existing ones. The new
                ' slot is keyed by cont - 1 as text, the value later matched against the
                ' rectangle's first connector label. It starts with no configuration, so its panel
                ' first opens with empty or zero fields.
                ReDim Preserve lstConfigs(lstConfigs.Length)
                With lstConfigs(lstConfigs.Length - 1)
                    .Numero = CStr(cont - 1)
                    .EstruturaConfig = Nothing
                End With

            Case Processos.TiposAcoes.AguardarSegundos

                InsereRetangulo(Me.palavra_aguardar_segundos)

                ReDim Preserve lstConfigs(lstConfigs.Length)
                With lstConfigs(lstConfigs.Length - 1)
                    .Numero = CStr(cont - 1)
                    .EstruturaConfig = Nothing
                End With

            Case Processos.TiposAcoes.EnviarEmail

                InsereRetangulo(Me.palavra_enviar_email)

                ReDim Preserve lstConfigs(lstConfigs.Length)
                With lstConfigs(lstConfigs.Length - 1)
                    .Numero = CStr(cont - 1)
                    .EstruturaConfig = Nothing
                End With

            Case Processos.TiposAcoes.EnviarSMS

                InsereRetangulo(Me.palavra_enviar_sms)

                ReDim Preserve lstConfigs(lstConfigs.Length)
                With lstConfigs(lstConfigs.Length - 1)
                    .Numero = CStr(cont - 1)
                    .EstruturaConfig = Nothing
                End With

            Case Processos.TiposAcoes.GravarAviso

                InsereRetangulo(Me.palavra_gravar_aviso)

                ReDim Preserve lstConfigs(lstConfigs.Length)
                With lstConfigs(lstConfigs.Length - 1)
                    .Numero = CStr(cont - 1)
                    .EstruturaConfig = Nothing
                End With

            Case Processos.TiposAcoes.GravarImagem

                InsereRetangulo(Me.palavra_gravar_imagem)

                ReDim Preserve lstConfigs(lstConfigs.Length)
                With lstConfigs(lstConfigs.Length - 1)
                    .Numero = CStr(cont - 1)
                    .EstruturaConfig = Nothing
                End With

            Case Processos.TiposAcoes.ExecutarPrograma

                InsereRetangulo(Me.palavra_executar_programa)

                ReDim Preserve lstConfigs(lstConfigs.Length)
                With lstConfigs(lstConfigs.Length - 1)
                    .Numero = CStr(cont - 1)
                    .EstruturaConfig = Nothing
                End With

            Case Processos.TiposAcoes.PararProcesso

                ' The stop step is an ellipse and gets no lstConfigs slot. The double-click
                ' handler opens panels only for rectangles, and RetornaEstruturasItemProcesso
                ' writes ellipses with an empty Config.
                InsereElipse(Me.palavra_parar_processo)

        End Select
    End Sub

#End Region

#Region "Fluxograma"

    ''' <summary>
    ''' Checks whether any selected ellipse is labelled as the start or the stop step. If so, Delete
    ''' is marked handled for the whole selection, not only for those ellipses.
    ''' </summary>
    Private Sub frmPROCESSOS_DADOS_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        'não deixa excluir o inicio e o elemento para parar processo
        Dim bParar As Boolean = False

        For Each objBase As BaseElement In dgmFLUXOGRAMA.Document.SelectedElements
            ' Only ellipses are checked, so selections made up only of action rectangles are never
            ' blocked.
            If TypeOf objBase Is ElipseNode Then
                Dim label As LabelElement = CType(objBase, ElipseNode).Label
                If label.Text = palavra_inicio Or label.Text = palavra_parar_processo Then
                    bParar = True
                End If
            End If
        Next

        If bParar AndAlso e.KeyCode = Keys.Delete Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' CorrigeLinks runs after every new connection made in the diagram.
    ''' </summary>
    Private Sub dgmFLUXOGRAMA_ElementConnected(sender As Object, e As ElementConnectEventArgs) Handles dgmFLUXOGRAMA.ElementConnected

        CorrigeLinks()

    End Sub

    Private Sub dgmFLUXOGRAMA_ElementDoubleClick(sender As Object, e As ElementEventArgs) Handles dgmFLUXOGRAMA.ElementDoubleClick

        ' Only rectangles open a settings panel; double-clicks on the start and stop ellipses do
        ' nothing.
        If TypeOf e.Element Is Dalssoft.DiagramNet.RectangleNode Then
            Dim objElement As RectangleNode = CType(e.Element, RectangleNode)
            Dim intIndice As Integer = -1
            Dim intI As Integer

            ' Finds the slot whose Numero equals the text of the rectangle's first connector
            ' label, the key written when the rectangle was added. If no slot matches, intIndice
            ' stays -1.
            For intI = 0 To lstConfigs.Length - 1
                If lstConfigs(intI).Numero = CType(objElement.Connectors(0), RectangleElement).Label.Text Then
                    intIndice = intI
                    Exit For
                End If
            Next

            ' The action is chosen by the rectangle's visible label, which holds the same
            ' palavra_* word passed to InsereRetangulo when the shape was added.
            Select Case objElement.Label.Text

                Case palavra_acionar_rele

                    ' The panel's Tag records which lstConfigs slot is being edited.
                    pnlCONFIG_ACIONAR_RELE.Tag = intIndice

                    Dim stuAR As Processos.stuACAO_ACIONAR_RELE

                    ' A slot still holding Nothing means the step was never configured, so the
                    ' panel is filled from a value set to Nothing.
                    If lstConfigs(intIndice).EstruturaConfig Is Nothing = False Then
                        stuAR = CType(lstConfigs(intIndice).EstruturaConfig, Processos.stuACAO_ACIONAR_RELE)
                    Else
                        stuAR = Nothing
                    End If

                    'seleciona o equipamento
                    For intI = 0 To cboCFG_RELE_EQUIPAMENTO.Items.Count - 1
                        ' Selects the combo row whose "id" column equals the saved equipment. If
                        ' no row matches, the previous selection stays.
                        If CInt(CType(cboCFG_RELE_EQUIPAMENTO.Items(intI), DataRowView).Item("id")) = stuAR.EquipEspecialID Then
                            cboCFG_RELE_EQUIPAMENTO.SelectedIndex = intI
                            Exit For
                        End If
                    Next

                    ' TemposReles holds three times separated by semicolons. Any failure inside
                    ' the block resets all three boxes to "0". For example, "5;10" first fills 5
                    ' and 10, then arrTempos(2) throws and the catch overwrites both with "0".
                    Try
                        Dim arrTempos(2) As String
                        arrTempos = stuAR.TemposReles.Split(";"c)

                        txtCFG_RELE_TEMPO1.Text = arrTempos(0)
                        txtCFG_RELE_TEMPO2.Text = arrTempos(1)
                        txtCFG_RELE_TEMPO3.Text = arrTempos(2)
                    Catch ex As Exception
                        txtCFG_RELE_TEMPO1.Text = "0"
                        txtCFG_RELE_TEMPO2.Text = "0"
                        txtCFG_RELE_TEMPO3.Text = "0"
                    End Try

                    pnlCONFIG_ACIONAR_RELE.BringToFront()
                    pnlCONFIG_ACIONAR_RELE.Visible = True

                    cboCFG_RELE_EQUIPAMENTO.Focus()

                Case palavra_aguardar_segundos

                    pnlCONFIG_AGUARDAR_SEGUNDOS.Tag = intIndice

                    ' For the wait step the slot holds a plain value, not a configuration
                    ' structure. Its text is parsed as a Double using the current culture, and
                    ' text that does not parse shows as 0.
                    If lstConfigs(intIndice).EstruturaConfig Is Nothing = False Then
                        Dim wDouble As Double

                        Double.TryParse(lstConfigs(intIndice).EstruturaConfig.ToString, wDouble)

                        txtCFG_AGUARDAR_SEG_TEMPO.Text = wDouble.ToString
                    Else
                        txtCFG_AGUARDAR_SEG_TEMPO.Text = "0"
                    End If

                    pnlCONFIG_AGUARDAR_SEGUNDOS.BringToFront()
                    pnlCONFIG_AGUARDAR_SEGUNDOS.Visible = True

                    txtCFG_AGUARDAR_SEG_TEMPO.Focus()

                Case palavra_enviar_email

                    pnlCONFIG_ENVIAR_EMAIL.Tag = intIndice

                    Dim stuEM As Processos.stuACAO_ENVIAR_EMAIL

                    If lstConfigs(intIndice).EstruturaConfig Is Nothing = False Then
                        stuEM = CType(lstConfigs(intIndice).EstruturaConfig, Processos.stuACAO_ENVIAR_EMAIL)
                    Else
                        stuEM = Nothing
                    End If

                    txtCFG_ENV_EMAIL_ASSUNTO.Text = stuEM.Assunto
                    txtCFG_ENV_EMAIL_DESTINATARIO.Text = stuEM.Destinatario
                    txtCFG_ENV_EMAIL_TEXTO.Text = stuEM.Texto

                    pnlCONFIG_ENVIAR_EMAIL.BringToFront()
                    pnlCONFIG_ENVIAR_EMAIL.Visible = True

                    txtCFG_ENV_EMAIL_ASSUNTO.Focus()

                Case palavra_enviar_sms

                    pnlCONFIG_ENVIAR_SMS.Tag = intIndice

                    Dim stuSMS As Processos.stuACAO_ENVIAR_SMS

                    If lstConfigs(intIndice).EstruturaConfig Is Nothing = False Then
                        stuSMS = CType(lstConfigs(intIndice).EstruturaConfig, Processos.stuACAO_ENVIAR_SMS)
                    Else
                        stuSMS = Nothing
                    End If

                    txtCFG_ENV_SMS_NUMERO.Text = stuSMS.NCelular
                    txtCFG_ENV_SMS_MENSAGEM.Text = stuSMS.Mensagem

                    pnlCONFIG_ENVIAR_SMS.BringToFront()
                    pnlCONFIG_ENVIAR_SMS.Visible = True

                    txtCFG_ENV_SMS_NUMERO.Focus()

                Case palavra_gravar_aviso

                    pnlCONFIG_GRAVAR_AVISO.Tag = intIndice

                    Dim stuGA As Processos.stuACAO_GRAVAR_EVENTO

                    If lstConfigs(intIndice).EstruturaConfig Is Nothing = False Then
                        stuGA = CType(lstConfigs(intIndice).EstruturaConfig, Processos.stuACAO_GRAVAR_EVENTO)
                    Else
                        stuGA = Nothing
                    End If

                    ' Normal selects the first combo item and Urgente the second. Any other type
                    ' leaves the combo as it was.
                    If stuGA.Tipo = TipoEventoRegistro.Normal Then
                        cboCFG_GRAVAR_AVISO_TIPO.SelectedIndex = 0
                    ElseIf stuGA.Tipo = TipoEventoRegistro.Urgente Then
                        cboCFG_GRAVAR_AVISO_TIPO.SelectedIndex = 1
                    End If

                    txtCFG_GRAVAR_AVISO_MENSAGEM.Text = stuGA.Mensagem

                    pnlCONFIG_GRAVAR_AVISO.BringToFront()
                    pnlCONFIG_GRAVAR_AVISO.Visible = True

                    cboCFG_GRAVAR_AVISO_TIPO.Focus()

                Case palavra_gravar_imagem

                    pnlCONFIG_GRAVAR_IMAGEM.Tag = intIndice

                    Dim stuGI As Processos.stuACAO_GRAVAR_IMAGEM

                    If lstConfigs(intIndice).EstruturaConfig Is Nothing = False Then
                        stuGI = CType(lstConfigs(intIndice).EstruturaConfig, Processos.stuACAO_GRAVAR_IMAGEM)
                    Else
                        stuGI = Nothing
                    End If

                    'seleciona o equipamento
                    For intII As Integer = 0 To cboCFG_GRAVAR_IMAGEM_CAMERA.Items.Count - 1
                        ' Same id match as for the relay equipment, but against the camera combo.
                        If CInt(CType(cboCFG_GRAVAR_IMAGEM_CAMERA.Items(intII), DataRowView).Item("id")) = stuGI.CameraID Then
                            cboCFG_GRAVAR_IMAGEM_CAMERA.SelectedIndex = intII
                            Exit For
                        End If
                    Next

                    txtCFG_GRAVAR_IMAGEM_ASSUNTO.Text = stuGI.EmailAssunto
                    txtCFG_GRAVAR_IMAGEM_DESTINATARIO.Text = stuGI.EmailDestinatario
                    txtCFG_GRAVAR_IMAGEM_TEXTO.Text = stuGI.EmailTexto

                    ' The e-mail box is ticked when at least one of subject, recipient or text is
                    ' filled. It stays unticked only when all three are null or empty.
                    If String.IsNullOrEmpty(stuGI.EmailAssunto) And String.IsNullOrEmpty(stuGI.EmailDestinatario) And String.IsNullOrEmpty(stuGI.EmailTexto) Then
                        chkIMAGEM_EMAIL.Checked = False
                    Else
                        chkIMAGEM_EMAIL.Checked = True
                    End If

                    ' The handler is called directly because assigning Checked its current value
                    ' raises no CheckedChanged. This way it runs for the loaded value even when
                    ' the check state did not change.
                    chkIMAGEM_EMAIL_CheckedChanged(Nothing, Nothing)

                    pnlCONFIG_GRAVAR_IMAGEM.BringToFront()
                    pnlCONFIG_GRAVAR_IMAGEM.Visible = True

                    cboCFG_GRAVAR_IMAGEM_CAMERA.Focus()

                Case palavra_executar_programa

                    pnlCONFIG_EXECUTAR_PRG.Tag = intIndice

                    Dim stuEP As Processos.stuACAO_EXECUTAR_PROGRAMA

                    If lstConfigs(intIndice).EstruturaConfig Is Nothing = False Then
                        stuEP = CType(lstConfigs(intIndice).EstruturaConfig, Processos.stuACAO_EXECUTAR_PROGRAMA)
                    Else
                        stuEP = Nothing
                    End If

                    txtPRG_CAMINHO.Text = stuEP.Caminho
                    txtPRG_PARAMETROS.Text = stuEP.Parametros

                    pnlCONFIG_EXECUTAR_PRG.BringToFront()
                    pnlCONFIG_EXECUTAR_PRG.Visible = True

                    txtPRG_CAMINHO.Focus()

            End Select
        End If

    End Sub

    ''' <summary>
    ''' While the pointer is over the diagram it works in Connect mode and a hint is shown.
    ''' MouseLeave returns the diagram to Select mode and hides the hint.
    ''' </summary>
    Private Sub dgmFLUXOGRAMA_MouseEnter(sender As Object, e As EventArgs) Handles dgmFLUXOGRAMA.MouseEnter

        Me.dgmFLUXOGRAMA.Document.Action = DesignerAction.Connect
        Me.pnlDICA.Visible = True
        Me.lblDICA.Text = "Clique duas vezes sobre o item para editar suas configurações"

    End Sub

    Private Sub dgmFLUXOGRAMA_MouseLeave(sender As Object, e As EventArgs) Handles dgmFLUXOGRAMA.MouseLeave

        Me.dgmFLUXOGRAMA.Document.Action = DesignerAction.Select
        Me.lblDICA.Text = ""
        Me.pnlDICA.Visible = False

    End Sub

#End Region

#Region "Botões"

    Private Sub cmdCONCLUIR_Click(sender As Object, e As EventArgs) Handles cmdCONCLUIR.Click

        ' Saving requires the Cadastro password. A failed check leaves the form open with nothing
        ' written.
        If Not Testa_Senha(Galnelia.Comum.Usuarios.TipoSenha.Cadastro) Then
            Return
        End If

        ' lstOrdem is cleared and rebuilt on each attempt, so steps from an earlier failed attempt
        ' do not remain.
        lstOrdem.Clear()

        ' ProcuraOrdem starts at the document's first element. If lstOrdem ends up empty, the user
        ' is warned about an inconsistent process and nothing is saved.
        ProcuraOrdem(Me.dgmFLUXOGRAMA.Document.Elements(0))

        If lstOrdem.Count > 0 Then

            ' If ConsisteItens fails, the save stops before the header or any step is written.
            If Not ConsisteItens() Then
                Return
            End If

            Dim objProcesso As New Galnelia.Academia.Processos(DLLSessao)
            Dim stuPrc As New Processos.stuPROCESSO
            Dim enmResultado As Processos.ResultadoGravacaoProcessos

            stuPrc.Descricao = txtDESCRICAO.Text
            ' QuantidadeAtual is the number of steps found in the order, which is also the number
            ' of items inserted below.
            stuPrc.QuantidadeAtual = lstOrdem.Count
            ' ProcessoID 0 marks a new process, which is included; any other value alters the
            ' existing one.
            If ProcessoID = 0 Then
                'Inclusão
                enmResultado = objProcesso.IncluirProcesso(stuPrc)
            Else
                'Alteração
                enmResultado = objProcesso.AlterarProcesso(ProcessoID, stuPrc)
            End If
            ' Each listed failure shows a message and returns with the form still open. Any other
            ' result goes on to save the steps.
            Select Case enmResultado
                Case Processos.ResultadoGravacaoProcessos.DescricaoCaracsInvalidos
                    MessageBox.Show("O campo 'Descrição' contém caracteres inválidos " & vbCr & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtDESCRICAO.Focus()
                    Return
                Case Processos.ResultadoGravacaoProcessos.DescricaoJaExistente
                    MessageBox.Show("Já existe um processo cadastrado com esta descrição", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtDESCRICAO.Focus()
                    Return
                Case Processos.ResultadoGravacaoProcessos.DescricaoVazia
                    MessageBox.Show("Preencha a campo descrição", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtDESCRICAO.Focus()
                    Return
                Case Processos.ResultadoGravacaoProcessos.RegistroNaoEncontrado
                    MessageBox.Show("Registro não Encontrado", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                Case Processos.ResultadoGravacaoProcessos.UsuarioNaoEncontrado
                    MessageBox.Show("Usuário não Encontrado", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
            End Select

            If ProcessoID = 0 Then
                ' A new process's ID is read back by its description. IncluirProcesso reports
                ' DescricaoJaExistente for a repeated description, so the lookup is expected to
                ' find this record.
                ProcessoID = objProcesso.RetornaID(stuPrc.Descricao)
            End If

            'retira todos os itens
            objProcesso.ApagarItensProcesso(ProcessoID)

            ' Steps are replaced wholesale: after all stored items are deleted, each built item is
            ' inserted. Each is first stamped with the final ProcessoID, which matters for a new
            ' process because its ID was 0 when the items were built.
            For Each stuItem As Processos.stuITEM_PROCESSO In RetornaEstruturasItemProcesso()
                stuItem.ProcessoID = ProcessoID
                objProcesso.IncluiItensProcesso(stuItem)
            Next

            If Not mNaoAtualizarTelaCadastro Then
                ' mNaoAtualizarTelaCadastro lets a caller skip refreshing the frmPROCESSOS grid
                ' after saving.
                frmPROCESSOS.Atualiza_Grade()
            End If

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Else

            MsgBox("Existe uma inconsistência no processo. Verifique se todos os passos estão ligados e configurados corretamente.", MsgBoxStyle.Exclamation)

        End If

    End Sub

    ''' <summary>
    ''' Builds one item per entry of lstOrdem, in that order. Each entry is matched to the diagram
    ''' shape, ellipse or rectangle, whose first connector label has that text.
    ''' </summary>
    Private Function RetornaEstruturasItemProcesso() As List(Of Processos.stuITEM_PROCESSO)

        Dim lstRet As New List(Of Processos.stuITEM_PROCESSO)
        Dim objElement As BaseElement = Nothing
        Dim stuItem As Processos.stuITEM_PROCESSO

        For intI As Integer = 0 To lstOrdem.Count - 1

            objElement = Nothing

            ' Reset at the start of each step so no field carries over from the previous item.
            stuItem = Nothing

            For Each objElement In Me.dgmFLUXOGRAMA.Document.Elements
                If TypeOf objElement Is ElipseNode Then
                    If CType(CType(objElement, ElipseNode).Connectors(0), RectangleElement).Label.Text = lstOrdem(intI) Then
                        Exit For
                    End If
                ElseIf TypeOf objElement Is RectangleNode Then
                    If CType(CType(objElement, RectangleNode).Connectors(0), RectangleElement).Label.Text = lstOrdem(intI) Then
                        Exit For
                    End If
                End If
            Next

            ' Numero is the step's 1-based position in lstOrdem. For an order of rectangle,
            ' rectangle, ellipse it gives 1, 2, 3. ProximoAlternativo is always Integer.MinValue
            ' here.
            stuItem.Numero = intI + 1
            stuItem.ProximoAlternativo = Integer.MinValue
            stuItem.ProcessoID = Me.ProcessoID
            ' The matched shape's location on the canvas is saved with the step.
            stuItem.Esquerda = objElement.Location.X
            stuItem.Topo = objElement.Location.Y

            ' Every ellipse in the order is saved as a stop step with Proximo set to
            ' Integer.MinValue and an empty Config.
            If TypeOf objElement Is ElipseNode Then
                stuItem.Proximo = Integer.MinValue
                stuItem.Config = ""
                stuItem.Tipo = Processos.TiposAcoes.PararProcesso
            ElseIf TypeOf objElement Is RectangleNode Then
                Dim objRect As RectangleNode = CType(objElement, RectangleNode)
                Dim objPRc As New Galnelia.Academia.Processos(DLLSessao)
                Dim intIndice As Integer

                ' A rectangle points to the next position. In the rectangle, rectangle, ellipse
                ' example, Proximo becomes 2 and 3, and the ellipse gets Integer.MinValue.
                stuItem.Proximo = intI + 2

                'recupera o intice da configuração
                For intII As Integer = 0 To lstConfigs.Length - 1
                    ' Same key lookup as in the double-click handler. If no slot matches,
                    ' intIndice keeps its default 0.
                    If lstConfigs(intII).Numero = CType(objRect.Connectors(0), RectangleElement).Label.Text Then
                        intIndice = intII
                        Exit For
                    End If
                Next

                ' An unconfigured slot saves an empty Config. Wait steps save the stored value's
                ' own text, while other actions are turned into text by RetornaStringConfig.
                If lstConfigs(intIndice).EstruturaConfig Is Nothing Then
                    stuItem.Config = ""
                Else
                    If objRect.Label.Text <> palavra_aguardar_segundos Then
                        stuItem.Config = objPRc.RetornaStringConfig(lstConfigs(intIndice).EstruturaConfig)
                    Else
                        stuItem.Config = lstConfigs(intIndice).EstruturaConfig.ToString
                    End If
                End If

                ' The label text maps back to TiposAcoes, the reverse of the choice made when the
                ' tree node was double-clicked.
                Select Case objRect.Label.Text
                    Case palavra_acionar_rele
                        stuItem.Tipo = Processos.TiposAcoes.AcionarRele
                    Case palavra_aguardar_segundos
                        stuItem.Tipo = Processos.TiposAcoes.AguardarSegundos
                    Case palavra_enviar_email
                        stuItem.Tipo = Processos.TiposAcoes.EnviarEmail
                    Case palavra_enviar_sms
                        stuItem.Tipo = Processos.TiposAcoes.EnviarSMS
                    Case palavra_gravar_aviso
                        stuItem.Tipo = Processos.TiposAcoes.GravarAviso
                    Case palavra_gravar_imagem
                        stuItem.Tipo = Processos.TiposAcoes.GravarImagem
                    Case palavra_executar_programa
                        stuItem.Tipo = Processos.TiposAcoes.ExecutarPrograma
                End Select

            End If

            lstRet.Add(stuItem)
            stuItem = Nothing

        Next

        Return lstRet

    End Function

#End Region

End Class
