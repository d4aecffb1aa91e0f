' Handles the action-configuration side of the process editor form. It orders the flowchart's
' blocks, collects each action's settings from its pop-up panel, and checks every action before
' saving. Each panel's OK handler builds the settings for its action from the panel's controls,
' stores them in lstConfigs under the key held in the panel's Tag, and hides the panel; the close
' handlers only hide it. ProcuraOrdem walks the diagram recursively and fills the shared lstOrdem
' with block labels in flow order, clearing it when the chain is not a simple line. ConsisteItens
' parses the stored item configs back through the Processos library and rejects any action whose
' settings still match an empty reference.
Imports Galnelia.Academia.Processos
Imports Galnelia.Comum
Imports Galnelia.ControlsNet

Partial Public Class frmPROCESSOS_DADOS
    Inherits Form

    ''' <summary>
    ''' Recursive walk. From element it gathers the neighbouring nodes across four connectors and,
    ''' when the shape of the path allows, appends the next node's label to lstOrdem and continues
    ''' from that node. An ellipse must have exactly one link and a rectangle exactly two, one back
    ''' and one forward. Any other count, or a node of another type, clears lstOrdem, so branches or
    ''' dead ends leave no order. An ellipse reached as the next node is appended but not followed,
    ''' which ends the walk.
    ''' </summary>
    Private Sub ProcuraOrdem(ByVal element As Dalssoft.DiagramNet.NodeElement)
        'Configura o número para encontrar onde começam as linhas dos itens
        Dim iniciaEm As Integer = 0

        'Lista para armazenar o próximo bloco
        Dim lstBloco As New List(Of Dalssoft.DiagramNet.NodeElement)

        ' Index into lstBloco of the forward neighbour: 0 by default, 1 when the first neighbour
        ' is the block already passed.
        Dim existeReta As Integer = 0

        'Verificar se existe alguma reta partindo do bloco passado - Se não existir,
        'é o fim do fluxograma
        For iRet = 0 To 3
            For Each reta As Dalssoft.DiagramNet.BaseLinkElement In element.Connectors(iRet).Links
                If dgmFLUXOGRAMA.Document.Elements.Contains(reta) Then
                    'Se o sourceconnector for igual ao bloco passado, adicionar o targetConnector pois se trata do próximo item
                    If CType(reta.Connector1.ParentElement.Connectors(0), Dalssoft.DiagramNet.RectangleElement).Label.Text = CType(element.Connectors(0), Dalssoft.DiagramNet.RectangleElement).Label.Text Then
                        lstBloco.Add(reta.Connector2.ParentElement)
                    Else
                        lstBloco.Add(reta.Connector1.ParentElement)
                    End If
                End If
            Next
        Next

        ' iniciaEm is the neighbour count the current node must have for the walk to go on: 1 for
        ' an ellipse, 2 for a rectangle, and 0 otherwise, which always fails the later test.
        If lstBloco.Count > 0 Then
            If TypeOf element Is Dalssoft.DiagramNet.ElipseNode Then
                iniciaEm = 1
            ElseIf TypeOf element Is Dalssoft.DiagramNet.RectangleNode Then
                iniciaEm = 2
            End If
        End If

        ' For a rectangle with neighbours A and B, A is behind the walk if it is the start ellipse
        ' (label palavra_inicio) or already in lstOrdem, and then existeReta moves to B. Example:
        ' start → X → Y; at X, lstBloco holds start and Y, so existeReta = 1 and Y is next.
        If iniciaEm = 2 Then 'Se for um retângulo, existe a possibilidade de o próximo item ser o início, portanto verificar antes
            If TypeOf lstBloco(0) Is Dalssoft.DiagramNet.ElipseNode Then
                If CType(lstBloco(0), Dalssoft.DiagramNet.ElipseNode).Label.Text = palavra_inicio Then
                    existeReta = 1
                End If
            Else
                If lstOrdem.Contains(CType(lstBloco(0).Connectors(0), Dalssoft.DiagramNet.RectangleElement).Label.Text) Then
                    existeReta = 1
                End If
            End If
        End If
        ' Example: a rectangle with three links gives Count 3 ≠ 2 and lstOrdem is emptied. A
        ' rectangle with no further link has Count 1 and also empties it.
        If lstBloco.Count = iniciaEm And lstBloco.Count <> 0 Then
            If TypeOf lstBloco(existeReta) Is Dalssoft.DiagramNet.ElipseNode Then
                ' An ellipse reached here closes the flow: its label is recorded and recursion
                ' stops.
                lstOrdem.Add(CType(lstBloco(existeReta).Connectors(0), Dalssoft.DiagramNet.RectangleElement).Label.Text)
            ElseIf TypeOf lstBloco(existeReta) Is Dalssoft.DiagramNet.RectangleNode Then
                lstOrdem.Add(CType(lstBloco(existeReta).Connectors(0), Dalssoft.DiagramNet.RectangleElement).Label.Text)
                ' Recursion depth grows by one per rectangle in the chain.
                ProcuraOrdem(lstBloco(existeReta))
            End If
        Else
            ' An empty lstOrdem is the result for any diagram that is not a single unbranched
            ' line.
            lstOrdem.Clear()

        End If

    End Sub

    ''' <summary>
    ''' Pairs an item number with its action settings. EstruturaConfig holds whichever structure or
    ''' string the matching OK handler built, so its runtime type depends on the action.
    ''' </summary>
    Private Structure stConfigItem
        Public Numero As String
        Public EstruturaConfig As Object
    End Structure

    Private Sub btnCANCELAR_Click(sender As Object, e As EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Re-centres all seven configuration panels on every resize, whether or not they are visible.
    ''' </summary>
    Private Sub frmPROCESSOS_DADOS_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        CentralizaObjeto(pnlCONFIG_ACIONAR_RELE, Me)
        CentralizaObjeto(pnlCONFIG_AGUARDAR_SEGUNDOS, Me)
        CentralizaObjeto(pnlCONFIG_ENVIAR_EMAIL, Me)
        CentralizaObjeto(pnlCONFIG_ENVIAR_SMS, Me)
        CentralizaObjeto(pnlCONFIG_GRAVAR_AVISO, Me)
        CentralizaObjeto(pnlCONFIG_GRAVAR_IMAGEM, Me)
        CentralizaObjeto(pnlCONFIG_EXECUTAR_PRG, Me)
    End Sub

    Private Sub btnCFG_RELE_FECHAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCFG_RELE_FECHAR.Click
        pnlCONFIG_ACIONAR_RELE.Visible = False
    End Sub

    ''' <summary>
    ''' Builds the relay settings from the equipment combo and the 24 time boxes. Boxes hidden by
    ''' MostraTodosReles are still read, so the string always has 24 positions.
    ''' </summary>
    Private Sub btnCFG_RELE_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCFG_RELE_OK.Click
        Dim dadosConfig As New stuACAO_ACIONAR_RELE

        ' EquipEspecialID keeps its default when no equipment is selected.
        If cboCFG_RELE_EQUIPAMENTO.SelectedItem IsNot Nothing Then
            dadosConfig.EquipEspecialID = cboCFG_RELE_EQUIPAMENTO.SelectedValue
        End If

        Dim Tempo1, Tempo2, Tempo3, Tempo4, Tempo5, Tempo6, Tempo7, Tempo8, Tempo9, Tempo10, Tempo11, Tempo12, Tempo13, Tempo14, Tempo15, Tempo16, Tempo17, Tempo18, Tempo19, Tempo20, Tempo21, Tempo22, Tempo23, Tempo24 As Integer

        ' TryParse yields 0 for empty or non-integer text, so bad input silently becomes 0.
        Int32.TryParse(txtCFG_RELE_TEMPO1.Text, Tempo1)
        Int32.TryParse(txtCFG_RELE_TEMPO2.Text, Tempo2)
        Int32.TryParse(txtCFG_RELE_TEMPO3.Text, Tempo3)
        Int32.TryParse(txtCFG_RELE_TEMPO4.Text, Tempo4)
        Int32.TryParse(txtCFG_RELE_TEMPO5.Text, Tempo5)
        Int32.TryParse(txtCFG_RELE_TEMPO6.Text, Tempo6)
        Int32.TryParse(txtCFG_RELE_TEMPO7.Text, Tempo7)
        Int32.TryParse(txtCFG_RELE_TEMPO8.Text, Tempo8)
        Int32.TryParse(txtCFG_RELE_TEMPO9.Text, Tempo9)
        Int32.TryParse(txtCFG_RELE_TEMPO10.Text, Tempo10)
        Int32.TryParse(txtCFG_RELE_TEMPO11.Text, Tempo11)
        Int32.TryParse(txtCFG_RELE_TEMPO12.Text, Tempo12)
        Int32.TryParse(txtCFG_RELE_TEMPO13.Text, Tempo13)
        Int32.TryParse(txtCFG_RELE_TEMPO14.Text, Tempo14)
        Int32.TryParse(txtCFG_RELE_TEMPO15.Text, Tempo15)
        Int32.TryParse(txtCFG_RELE_TEMPO16.Text, Tempo16)
        Int32.TryParse(txtCFG_RELE_TEMPO17.Text, Tempo17)
        Int32.TryParse(txtCFG_RELE_TEMPO18.Text, Tempo18)
        Int32.TryParse(txtCFG_RELE_TEMPO19.Text, Tempo19)
        Int32.TryParse(txtCFG_RELE_TEMPO20.Text, Tempo20)
        Int32.TryParse(txtCFG_RELE_TEMPO21.Text, Tempo21)
        Int32.TryParse(txtCFG_RELE_TEMPO22.Text, Tempo22)
        Int32.TryParse(txtCFG_RELE_TEMPO23.Text, Tempo23)
        Int32.TryParse(txtCFG_RELE_TEMPO24.Text, Tempo24)

        ' Produces 24 values with 23 semicolons and no trailing separator, e.g. "5;0;10;0;…;0"
        ' when only boxes 1 and 3 hold 5 and 10.
        dadosConfig.TemposReles = Tempo1.ToString & ";" & Tempo2.ToString & ";" & Tempo3.ToString & ";"
        dadosConfig.TemposReles += Tempo4.ToString & ";" & Tempo5.ToString & ";" & Tempo6.ToString & ";"
        dadosConfig.TemposReles += Tempo7.ToString & ";" & Tempo8.ToString & ";" & Tempo9.ToString & ";"
        dadosConfig.TemposReles += Tempo10.ToString & ";" & Tempo11.ToString & ";" & Tempo12.ToString & ";"
        dadosConfig.TemposReles += Tempo13.ToString & ";" & Tempo14.ToString & ";" & Tempo15.ToString & ";"
        dadosConfig.TemposReles += Tempo16.ToString & ";" & Tempo17.ToString & ";" & Tempo18.ToString & ";"
        dadosConfig.TemposReles += Tempo19.ToString & ";" & Tempo20.ToString & ";" & Tempo21.ToString & ";"
        dadosConfig.TemposReles += Tempo22.ToString & ";" & Tempo23.ToString & ";" & Tempo24.ToString



        ' The panel's Tag is the key of the action being edited; the new structure replaces any
        ' earlier settings for it.
        lstConfigs(pnlCONFIG_ACIONAR_RELE.Tag).EstruturaConfig = dadosConfig
        pnlCONFIG_ACIONAR_RELE.Visible = False
    End Sub

    Private Sub btnCFG_AGUARDAR_SEG_FECHAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCFG_AGUARDAR_SEG_FECHAR.Click
        pnlCONFIG_AGUARDAR_SEGUNDOS.Visible = False
    End Sub

    Private Sub btnCFG_AGUARDAR_SEG_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCFG_AGUARDAR_SEG_OK.Click
        Dim dadosConfig As String
        Dim Tempo As Double

        ' Empty or invalid text becomes 0 and is stored as "0", which ConsisteItens treats as
        ' unconfigured. Parsing and ToString both follow the current culture's decimal separator.
        Double.TryParse(txtCFG_AGUARDAR_SEG_TEMPO.Text, Tempo)

        dadosConfig = Tempo.ToString

        lstConfigs(pnlCONFIG_AGUARDAR_SEGUNDOS.Tag).EstruturaConfig = dadosConfig
        pnlCONFIG_AGUARDAR_SEGUNDOS.Visible = False
    End Sub

    Private Sub btnCFG_ENVIAR_EMAIL_FECHAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCFG_ENVIAR_EMAIL_FECHAR.Click
        pnlCONFIG_ENVIAR_EMAIL.Visible = False
    End Sub

    Private Sub btnCFG_ENVIAR_EMAIL_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCFG_ENVIAR_EMAIL_OK.Click
        Dim dadosConfig As New stuACAO_ENVIAR_EMAIL

        dadosConfig.Assunto = txtCFG_ENV_EMAIL_ASSUNTO.Text
        dadosConfig.Destinatario = txtCFG_ENV_EMAIL_DESTINATARIO.Text
        dadosConfig.Texto = txtCFG_ENV_EMAIL_TEXTO.Text

        lstConfigs(pnlCONFIG_ENVIAR_EMAIL.Tag).EstruturaConfig = dadosConfig
        pnlCONFIG_ENVIAR_EMAIL.Visible = False
    End Sub

    Private Sub btnCFG_ENVIAR_SMS_FECHAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCFG_ENVIAR_SMS_FECHAR.Click
        pnlCONFIG_ENVIAR_SMS.Visible = False
    End Sub

    Private Sub btnCFG_ENVIAR_SMS_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCFG_ENVIAR_SMS_OK.Click
        Dim dadosConfig As New stuACAO_ENVIAR_SMS

        dadosConfig.NCelular = txtCFG_ENV_SMS_NUMERO.Text
        dadosConfig.Mensagem = txtCFG_ENV_SMS_MENSAGEM.Text

        lstConfigs(pnlCONFIG_ENVIAR_SMS.Tag).EstruturaConfig = dadosConfig
        pnlCONFIG_ENVIAR_SMS.Visible = False
    End Sub

    Private Sub btnCFG_GRAVAR_AVISO_FECHAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCFG_GRAVAR_AVISO_FECHAR.Click
        pnlCONFIG_GRAVAR_AVISO.Visible = False
    End Sub

    Private Sub btnCFG_GRAVAR_AVISO_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCFG_GRAVAR_AVISO_OK.Click
        Dim dadosConfig As New stuACAO_GRAVAR_EVENTO

        ' Index 1 means urgent; every other index, including -1 for no selection, gives Normal.
        If cboCFG_GRAVAR_AVISO_TIPO.SelectedIndex = 1 Then
            dadosConfig.Tipo = EventosRegistros.TipoEventoRegistro.Urgente
        Else
            dadosConfig.Tipo = EventosRegistros.TipoEventoRegistro.Normal
        End If
        dadosConfig.Mensagem = txtCFG_GRAVAR_AVISO_MENSAGEM.Text

        lstConfigs(pnlCONFIG_GRAVAR_AVISO.Tag).EstruturaConfig = dadosConfig
        pnlCONFIG_GRAVAR_AVISO.Visible = False
    End Sub

    Private Sub btnCFG_GRAVAR_IMAGEM_FECHAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCFG_GRAVAR_IMAGEM_FECHAR.Click
        pnlCONFIG_GRAVAR_IMAGEM.Visible = False
    End Sub

    Private Sub btnCFG_GRAVAR_IMAGEM_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCFG_GRAVAR_IMAGEM_OK.Click
        Dim dadosConfig As New stuACAO_GRAVAR_IMAGEM

        ' CameraID keeps its default when no camera is selected.
        If cboCFG_GRAVAR_IMAGEM_CAMERA.SelectedItem IsNot Nothing Then
            dadosConfig.CameraID = CType(cboCFG_GRAVAR_IMAGEM_CAMERA.SelectedValue, Integer)
        End If

        ' These fields are empty when chkIMAGEM_EMAIL is unchecked, because its handler clears
        ' them.
        dadosConfig.EmailAssunto = txtCFG_GRAVAR_IMAGEM_ASSUNTO.Text
        dadosConfig.EmailDestinatario = txtCFG_GRAVAR_IMAGEM_DESTINATARIO.Text
        dadosConfig.EmailTexto = txtCFG_GRAVAR_IMAGEM_TEXTO.Text

        lstConfigs(pnlCONFIG_GRAVAR_IMAGEM.Tag).EstruturaConfig = dadosConfig
        pnlCONFIG_GRAVAR_IMAGEM.Visible = False
    End Sub

    ''' <summary>
    ''' Clears and hides the hint panel when the pointer leaves the actions tree.
    ''' </summary>
    Private Sub tvwACOES_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles tvwACOES.MouseLeave
        lblDICA.Text = ""
        pnlDICA.Visible = False
    End Sub

    Private Sub btnABRIR_PRG_CONFIG_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnABRIR_PRG_CONFIG.Click
        Dim abre As New OpenFileDialog

        ' The dialog opens at the current path. The text box changes only when the user confirms
        ' with OK.
        abre.FileName = txtPRG_CAMINHO.Text
        abre.Filter = "Programas (*.exe)|*.exe|Todos os arquivos (*.*)|*.*"

        If abre.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtPRG_CAMINHO.Text = abre.FileName
        End If
        abre.Dispose()
    End Sub

    ''' <summary>
    ''' Unchecking wipes and disables the three e-mail fields, so the image action then saves empty
    ''' e-mail settings.
    ''' </summary>
    Private Sub chkIMAGEM_EMAIL_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkIMAGEM_EMAIL.CheckedChanged
        If chkIMAGEM_EMAIL.Checked = True Then
            txtCFG_GRAVAR_IMAGEM_ASSUNTO.Enabled = True
            txtCFG_GRAVAR_IMAGEM_DESTINATARIO.Enabled = True
            txtCFG_GRAVAR_IMAGEM_TEXTO.Enabled = True
        Else
            txtCFG_GRAVAR_IMAGEM_ASSUNTO.Text = ""
            txtCFG_GRAVAR_IMAGEM_ASSUNTO.Enabled = False
            txtCFG_GRAVAR_IMAGEM_DESTINATARIO.Text = ""
            txtCFG_GRAVAR_IMAGEM_DESTINATARIO.Enabled = False
            txtCFG_GRAVAR_IMAGEM_TEXTO.Text = ""
            txtCFG_GRAVAR_IMAGEM_TEXTO.Enabled = False
        End If
    End Sub

    Private Sub cmdPRG_FECHAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPRG_FECHAR.Click
        pnlCONFIG_EXECUTAR_PRG.Visible = False
    End Sub

    ''' <summary>
    ''' Path and parameters are stored exactly as typed.
    ''' </summary>
    Private Sub cmdPRG_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPRG_OK.Click
        Dim dadosConfig As New stuACAO_EXECUTAR_PROGRAMA

        dadosConfig.Caminho = txtPRG_CAMINHO.Text
        dadosConfig.Parametros = txtPRG_PARAMETROS.Text

        lstConfigs(pnlCONFIG_EXECUTAR_PRG.Tag).EstruturaConfig = dadosConfig
        pnlCONFIG_EXECUTAR_PRG.Visible = False
    End Sub

    ' Verifica se todas as ações do processo atual estão configuradas. Não estando, abortar salvamento
    Private Function ConsisteItens() As Boolean
        ' oProc is used only to parse each item's stored Config string into its settings
        ' structure.
        Dim oProc As Galnelia.Academia.Processos

        oProc = New Galnelia.Academia.Processos(DLLSessao)

        Dim acaoNaoConfig As String
        acaoNaoConfig = ""
        Dim dadosRele As New stuACAO_ACIONAR_RELE
        Dim dadosEmail As New stuACAO_ENVIAR_EMAIL
        Dim dadosSms As New stuACAO_ENVIAR_SMS
        Dim dadosPrograma As New stuACAO_EXECUTAR_PROGRAMA
        Dim dadosAviso As New stuACAO_GRAVAR_EVENTO
        Dim dadosImagem As New stuACAO_GRAVAR_IMAGEM

        ' Reference "empty" settings: every string field is set to "" and the other fields keep
        ' their defaults. An action whose parsed settings equal one of these counts as not
        ' configured.
        dadosRele.TemposReles = ""
        dadosEmail.Assunto = ""
        dadosEmail.Destinatario = ""
        dadosEmail.Texto = ""
        dadosSms.Mensagem = ""
        dadosSms.NCelular = ""
        dadosPrograma.Caminho = ""
        dadosPrograma.Parametros = ""
        dadosAviso.Mensagem = ""
        dadosImagem.EmailAssunto = ""
        dadosImagem.EmailDestinatario = ""
        dadosImagem.EmailTexto = ""

        ' The loop stops at the first unconfigured action, so only one name is reported. Action
        ' types not listed in the Select are never rejected.
        For Each item As stuITEM_PROCESSO In RetornaEstruturasItemProcesso()
            Select Case item.Tipo
                Case TiposAcoes.AcionarRele
                    If Equals(oProc.RetornaConfigAcaoAcionarRele(item.Config), dadosRele) Then
                        acaoNaoConfig = palavra_acionar_rele
                        Exit For
                    End If
                Case TiposAcoes.AguardarSegundos
                    ' The waiting time is checked on the raw string. "" fails, and so does "0",
                    ' which the OK handler writes for zero or invalid input.
                    If item.Config = "" OrElse item.Config = "0" Then
                        acaoNaoConfig = palavra_aguardar_segundos
                        Exit For
                    End If
                Case TiposAcoes.EnviarEmail
                    If Equals(oProc.RetornaConfigAcaoEnviarEmail(item.Config), dadosEmail) Then
                        acaoNaoConfig = palavra_enviar_email
                        Exit For
                    End If
                Case TiposAcoes.EnviarSMS
                    If Equals(oProc.RetornaConfigAcaoEnviarSMS(item.Config), dadosSms) Then
                        acaoNaoConfig = palavra_enviar_sms
                        Exit For
                    End If
                Case TiposAcoes.ExecutarPrograma
                    If Equals(oProc.RetornaConfigAcaoExecutaPrograma(item.Config), dadosPrograma) Then
                        acaoNaoConfig = palavra_executar_programa
                        Exit For
                    End If
                Case TiposAcoes.GravarAviso
                    If Equals(oProc.RetornaConfigAcaoGravarEvento(item.Config), dadosAviso) Then
                        acaoNaoConfig = palavra_gravar_aviso
                        Exit For
                    End If
                Case TiposAcoes.GravarImagem
                    If Equals(oProc.RetornaConfigAcaoGravarImagem(item.Config), dadosImagem) Then
                        acaoNaoConfig = palavra_gravar_imagem
                        Exit For
                    End If
            End Select
        Next

        ' Example: a process whose e-mail action parses to settings equal to dadosEmail shows the
        ' message naming palavra_enviar_email and returns False.
        If acaoNaoConfig.Length <> 0 Then
            MsgBox("Existe uma ação '" + acaoNaoConfig + "' que não está configurada corretamente. Confira esta ação antes de salvar", MsgBoxStyle.Exclamation)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Adapts the relay panel to the relay count that EquipamentosEspeciais reports for the
    ''' selected row's "id" column.
    ''' </summary>
    Private Sub cboCFG_RELE_EQUIPAMENTO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCFG_RELE_EQUIPAMENTO.SelectedIndexChanged
        Dim oEqua As New EquipamentosEspeciais(DLLSessao)

        Dim qtdReles As Integer
        qtdReles = oEqua.QuantidadeReles(CInt(CType(cboCFG_RELE_EQUIPAMENTO.SelectedItem, DataRowView)("id")))

        ' More than 8 relays shows all 24 boxes and both extra sub-panels in the larger 367×474
        ' panel.
        If qtdReles > 8 Then
            MostraTodosReles(True)
            pnl2.Visible = True
            pnl3.Visible = True
            pnlCONFIG_ACIONAR_RELE.Size = New Size(367, 474)
            CentralizaObjeto(pnlCONFIG_ACIONAR_RELE, Me)
        Else
            ' Otherwise everything is hidden first and boxes are shown again by count. 0 or 1
            ' relays shows box 1; 2 or 3 shows boxes 1–3; 4 shows 1–4; 5 to 8 shows 1–8.
            MostraTodosReles(False)
            lbl1.Visible = True
            txtCFG_RELE_TEMPO1.Visible = True
            pnlCONFIG_ACIONAR_RELE.Size = New Size(317, 182)

            If qtdReles > 1 Then
                lbl2.Visible = True
                txtCFG_RELE_TEMPO2.Visible = True
                lbl3.Visible = True
                txtCFG_RELE_TEMPO3.Visible = True
            End If
            ' Four or more relays need the taller 317×206 panel for the second row of boxes.
            If qtdReles > 3 Then
                pnlCONFIG_ACIONAR_RELE.Size = New Size(317, 206)
                lbl4.Visible = True
                txtCFG_RELE_TEMPO4.Visible = True
                If qtdReles > 4 Then
                    lbl5.Visible = True
                    lbl6.Visible = True
                    lbl7.Visible = True
                    lbl8.Visible = True
                    txtCFG_RELE_TEMPO5.Visible = True
                    txtCFG_RELE_TEMPO6.Visible = True
                    txtCFG_RELE_TEMPO7.Visible = True
                    txtCFG_RELE_TEMPO8.Visible = True
                End If
            ElseIf qtdReles <= 4 Then
                ' Reached only for three or fewer relays, since larger counts took the branch
                ' above. For 4 to 8 relays, pnl2 and pnl3 keep whatever visibility they already
                ' had.
                pnl2.Visible = False
                pnl3.Visible = False
            End If

            ' Centring comes after the size change so the panel is placed by its new size.
            CentralizaObjeto(pnlCONFIG_ACIONAR_RELE, Me)
        End If
    End Sub

    ''' <summary>
    ''' Sets the visibility of all 24 label and time-box pairs, found by name anywhere in the form's
    ''' control tree. Every lblN and txtCFG_RELE_TEMPON from 1 to 24 must exist, since the first
    ''' match is indexed without a check.
    ''' </summary>
    Private Sub MostraTodosReles(ByVal SimNao As Boolean)
        Dim cont As Integer = 1
        Dim lbl As Label
        Dim txtTempo As secTEXT
        Do Until cont > 24
            lbl = CType(Me.Controls.Find("lbl" + cont.ToString, True)(0), Label)
            lbl.Visible = SimNao
            txtTempo = CType(Me.Controls.Find("txtCFG_RELE_TEMPO" + cont.ToString, True)(0), secTEXT)
            txtTempo.Visible = SimNao
            cont += 1
        Loop
    End Sub
End Class
