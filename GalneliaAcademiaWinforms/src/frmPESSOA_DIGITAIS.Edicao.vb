' Lets the user confirm, edit and delete a person's stored fingerprint or hand readings, and fills
' the combos that list readings and scanner types. CarregaDados, reached from a grid double-click
' or the Alterar button, fills the edit panel, puts the record id in pnlDIGITAL.Tag and puts the
' stored template in melhor_template. btnDIG_OK_Click then builds a stuDIGITAL from the panel,
' works out its template code, inserts the record when Tag is 0 or updates it otherwise, and
' refreshes the grid. The handlers share lstTEMPLATES, melhor_template, tipo_biometria_selecionada
' and, for Topdata's two-finger capture, tmp_antes and imagens_antes. Deletion goes through
' pnlEXCLUIR and can first run a device deletion through the communication panel.
Imports Galnelia.Comum

Partial Public Class frmPESSOA_DIGITAIS
    Inherits System.Windows.Forms.Form

#Region "BOTÕES DE CONFIRMAÇÃO"

    ''' <summary>
    ''' Saves the reading being captured or edited. For Topdata the first press with no stored first
    ''' finger only records that finger and starts a second capture, and the second press saves both
    ''' fingers combined.
    ''' </summary>
    Private Sub btnDIG_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDIG_OK.Click
        ' A nonzero Tag means an existing record is open for editing, as set by CarregaDados. For
        ' TrixXTM that record's stored template is read back from the database.
        Dim digital_reconhecida As Boolean = Me.tipo_biometria_selecionada = Galnelia.Comum.ScannersDigitais.TiposBiometrias.TrixXTM AndAlso pnlDIGITAL.Tag > 0
        If digital_reconhecida Then
            Dim template_reconhecido As New Galnelia.Comum.ScannersDigitais.TemplateScanner

            Dim objConsultas As New Galnelia.Comum.Consultas(DLLSessao)
            ' The id goes through CInt before it is concatenated, so the query text only ever gets
            ' an integer.
            Using DTDIGITAL As DataTable = objConsultas.RetornaTabela(
                "select template " &
                "from pessoas_digitais " &
                "where id = " & CInt(pnlDIGITAL.Tag).ToString, False)

                If DTDIGITAL.Rows.Count > 0 Then
                    ' Takes the first column of the first row, which is the template column
                    ' selected above.
                    template_reconhecido.Template = DTDIGITAL.Rows.Item(0).Item(0)
                    ' The stored template is handed to AdicionaDigital before the reading count is
                    ' checked below.
                    Me.AdicionaDigital(template_reconhecido)
                End If

            End Using
        End If

        ' Only PrimmeArgos may be saved with no captured readings. Every other type needs at least one.
        If Me.lstTEMPLATES.Count = 0 AndAlso Me.tipo_biometria_selecionada <> Galnelia.Comum.ScannersDigitais.TiposBiometrias.PrimmeArgos Then
            MsgBox(DLLSessao.TraduzPalavra("É necessário capturar biometrias para completar o cadastro"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' tmp_antes is Nothing only until the first Topdata finger is stored. After that, the next
        ' press falls to the Else branch and saves.
        If tipo_biometria_selecionada = ScannersDigitais.TiposBiometrias.Topdata AndAlso tmp_antes Is Nothing Then
            ' For a template longer than 404 the panel is simply closed and nothing is saved.
            ' Otherwise the two-finger sequence starts.
            If melhor_template.Template.Length > 404 Then
                pnlDIGITAL.Visible = False
            Else
                MsgBox(DLLSessao.TraduzPalavra("Cadastre o segundo dedo"), MsgBoxStyle.Information)
                ' Keeps the first finger's images so they can come first in the saved image list.
                For X As Integer = 0 To lstTEMPLATES.Count - 1
                    imagens_antes.Add(lstTEMPLATES(X).Imagem)
                Next

                tmp_antes = melhor_template.Template
                ' Starts a new capture for the second finger. e is passed as Nothing.
                Call lnkCAPTURAR_LinkClicked(sender, Nothing)
            End If
        Else
            ' Disabling the button blocks a second save while this one runs. Each exit path below
            ' turns it back on.
            Me.btnDIG_OK.Enabled = False
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Dim objPESDIGITAL As New Galnelia.Comum.PessoasDigitais(DLLSessao)
            Dim stDIGITAL As New Galnelia.Comum.PessoasDigitais.stuDIGITAL

            Dim objHenry7x As New Galnelia.Comum.Henry7x(DLLSessao)
            Dim objInner As New Galnelia.Comum.Inner(DLLSessao)
            Dim codigo_template As String = ""
            Dim imagens_tmp As New List(Of Image)

            ' From here on, any runtime error jumps to digerror, which shows the message and
            ' restores the cursor and the button.
            On Error GoTo digerror

            ' Turns the finger letter into a zero-based index through its character code: "A" (65)
            ' gives 0 and "C" (67) gives 2. A character below "A" gives a negative value, which
            ' cannot fit in a Byte and so raises an error that goes to digerror.
            Dim dedo As Byte = Asc(txtDEDO.Text) - 64 - 1
            stDIGITAL.Master = chkMASTER.Checked
            stDIGITAL.Panico = chkPANICO.Checked
            stDIGITAL.Dedo = dedo
            stDIGITAL.MatriculaDigital = Me.PessoaNIdentificador
            stDIGITAL.PessoaID = PessoaID
            stDIGITAL.Template = melhor_template.Template
            stDIGITAL.TemplateQualidade = melhor_template.Qualidade
            stDIGITAL.TipoBiometria = tipo_biometria_selecionada

            ' A code typed in txtCODIGO wins over every derived code. When USAR_BIOIT is on,
            ' "BioIT" is turned back into "Anviz", undoing the display swap in CarregaDados, so
            ' "BioIT-1234-2" is stored as "Anviz-1234-2".
            If txtCODIGO.Text.Length <> 0 Then
                Dim usar_bioit As Boolean
                Boolean.TryParse(DLLSessao.LerConfig("USAR_BIOIT"), usar_bioit)

                If usar_bioit Then
                    codigo_template = txtCODIGO.Text.Replace("BioIT", "Anviz")
                Else
                    codigo_template = txtCODIGO.Text
                End If

            ElseIf Me.tipo_biometria_selecionada = ScannersDigitais.TiposBiometrias.Henry7x Then
                ' Henry7x builds its code from the enrolment number, finger and master flag. An
                ' empty result aborts the save and restores the cursor and the button by hand,
                ' because this path does not pass through digerror.
                codigo_template = objHenry7x.RetornaTemplateCodigo7x(stDIGITAL.MatriculaDigital, dedo, stDIGITAL.Master)
                If String.IsNullOrEmpty(codigo_template) Then
                    MsgBox(DLLSessao.TraduzPalavra("Houve um erro ao processar a digital no Henry7x"), MsgBoxStyle.Exclamation)
                    Cursor.Current = Cursors.Default
                    Me.btnDIG_OK.Enabled = True
                    Exit Sub
                End If
            ElseIf Me.tipo_biometria_selecionada = ScannersDigitais.TiposBiometrias.Topdata OrElse Me.tipo_biometria_selecionada = ScannersDigitais.TiposBiometrias.Handkey OrElse Me.tipo_biometria_selecionada = ScannersDigitais.TiposBiometrias.TecnibraIhm Then
                ' These three types use the enrolment number alone as the code.
                codigo_template = stDIGITAL.MatriculaDigital
            ElseIf Me.tipo_biometria_selecionada = ScannersDigitais.TiposBiometrias.Anviz Then
                ' For enrolment number 1234 and finger "C" this gives "Anviz-1234-2".
                codigo_template = "Anviz-" & stDIGITAL.MatriculaDigital & "-" & stDIGITAL.Dedo.ToString
            Else
                ' Same pattern without the prefix, for example "1234-2".
                codigo_template = stDIGITAL.MatriculaDigital & "-" & stDIGITAL.Dedo.ToString
            End If

            stDIGITAL.TemplateCodigo = codigo_template

            ' For Topdata the first finger's images go first, and the template becomes
            ' CriaTemplateInner's combination of the first (tmp_antes) and second templates.
            If Me.tipo_biometria_selecionada = Galnelia.Comum.ScannersDigitais.TiposBiometrias.Topdata Then
                For Each _image As Image In imagens_antes
                    imagens_tmp.Add(_image)
                Next

                stDIGITAL.Template = objInner.CriaTemplateInner(stDIGITAL.MatriculaDigital, tmp_antes, stDIGITAL.Template)
            End If

            ' The current capture's images are always appended last.
            For X As Integer = 0 To lstTEMPLATES.Count - 1
                imagens_tmp.Add(lstTEMPLATES(X).Imagem)
            Next

            stDIGITAL.ImagensDigitais = imagens_tmp.ToArray

            Dim resultado As New Galnelia.Comum.PessoasDigitais.ResultadoGravacaoDigital
            ' A Tag of 0 means a new record. Any other value is the id of the record to update.
            If pnlDIGITAL.Tag = 0 Then
                resultado = objPESDIGITAL.IncluirDigital(stDIGITAL)
            Else
                resultado = objPESDIGITAL.AlterarDigital(pnlDIGITAL.Tag, stDIGITAL)
            End If

            ' Only the listed failure results show a message. Any other result passes silently.
            Select Case resultado
                Case Galnelia.Comum.PessoasDigitais.ResultadoGravacaoDigital.DigitalJaExiste
                    MsgBox(DLLSessao.TraduzPalavra("Digital já existe"), MsgBoxStyle.Exclamation)
                Case Galnelia.Comum.PessoasDigitais.ResultadoGravacaoDigital.MatriculaDigitalCaracsInvalidos
                    MsgBox(DLLSessao.TraduzPalavra("Matrícula") & " " & DLLSessao.TraduzPalavra("contém caracteres inválidos"), MsgBoxStyle.Exclamation)
                Case Galnelia.Comum.PessoasDigitais.ResultadoGravacaoDigital.MatriculaDigitalVazia
                    MsgBox(DLLSessao.TraduzPalavra("Preencha o") & " " & DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório") & " " & DLLSessao.TraduzPalavra("antes de cadastrar digitais"), MsgBoxStyle.Exclamation)
                Case Galnelia.Comum.PessoasDigitais.ResultadoGravacaoDigital.RegistroNaoEncontrado
                    MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
                Case Galnelia.Comum.PessoasDigitais.ResultadoGravacaoDigital.TemplateCodigoCaracsInvalidos
                    MsgBox(DLLSessao.TraduzPalavra("Código do Template") & " " & DLLSessao.TraduzPalavra("contém caracteres inválidos"), MsgBoxStyle.Exclamation)
                Case Galnelia.Comum.PessoasDigitais.ResultadoGravacaoDigital.UsuarioNaoEncontrado
                    MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
            End Select

            ' The grid is refreshed and the panel closed whatever the result, including after a
            ' failure message.
            Atualiza_Grade()
            pnlDIGITAL.Visible = False

            objHenry7x = Nothing

            Cursor.Current = Cursors.Default
            Me.btnDIG_OK.Enabled = True
        End If
        ' Keeps the normal path from falling into the error handler below.
        Exit Sub
digerror:
        MsgBox("digitais" & vbCrLf & Err.Description, MsgBoxStyle.Exclamation)
        Cursor.Current = Cursors.Default
        Me.btnDIG_OK.Enabled = True
        Exit Sub
    End Sub

    ''' <summary>
    ''' Opens the deletion panel with "delete last" preselected, or beeps when the grid is empty.
    ''' </summary>
    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        If dgvGRADE.Rows.Count = 0 Then
            Beep()
            Exit Sub
        End If

        Dim dedo As String = dgvGRADE.Rows(dgvGRADE.Rows.Count - 1).Cells("dedo_nome").Value.ToString
        optEXC_ULTIMO.Checked = True
        pnlEXCLUIR.Visible = True
    End Sub

    ''' <summary>
    ''' Deletes either the last grid row or every row.
    ''' </summary>
    Private Sub btnEXC_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXC_OK.Click
        Cursor.Current = Cursors.WaitCursor

        Dim objPESDIGITAL As New PessoasDigitais(DLLSessao)

        ' A device deletion is offered only when deleting all rows and btnCOM_ABRIR is enabled.
        If optEXC_ULTIMO.Checked = False Then
            If btnCOM_ABRIR.Enabled = True Then
                Dim excluir_automaticamente As Boolean = MsgBox(DLLSessao.TraduzPalavra("Deseja que o sistema exclua automaticamente as digitais nos equipamentos?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                If excluir_automaticamente Then
                    ' Sets up the communication panel for deletion on the first equipment and runs
                    ' its OK handler directly.
                    Call PreparaComboEquipamentos()
                    optCOM_EXCLUIR.Checked = True
                    cmbEQUIPAMENTO.SelectedIndex = 0
                    Call btnCOM_OK_Click(Nothing, Nothing)
                    System.Threading.Thread.Sleep(1000)
                    ' Waits, pumping the message queue, while comunicando stays True. The
                    ' one-second pauses before and after surround that wait.
                    While comunicando
                        Application.DoEvents()
                    End While

                    System.Threading.Thread.Sleep(1000)
                End If
            End If
        End If

        Dim id As Integer

        ' "Last" means the last row in the grid's current order.
        If optEXC_ULTIMO.Checked = True Then
            id = dgvGRADE.Rows(dgvGRADE.Rows.Count - 1).Cells("id").Value
            objPESDIGITAL.ExcluirDigital(id)
        Else
            ' Each row's id is deleted one call at a time.
            For X As Integer = 0 To dgvGRADE.Rows.Count - 1
                id = dgvGRADE.Rows(X).Cells("id").Value
                objPESDIGITAL.ExcluirDigital(id)
            Next
        End If

        pnlEXCLUIR.Visible = False
        Cursor.Current = Cursors.Default

        Atualiza_Grade()
    End Sub

    Private Sub btnEXC_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXC_FECHAR.Click
        pnlEXCLUIR.Visible = False
    End Sub


#End Region

#Region "PREENCHIMENTO DE COMBOS"

    ''' <summary>
    ''' Fills cmbIMAGENS with one label per captured reading ("Biometria 1", "Biometria 2", ...). A
    ''' label's index matches its entry in lstTEMPLATES, and cmdABRIR_IMAGEM_Click relies on that.
    ''' </summary>
    Private Sub EncheCombos()
        cmbIMAGENS.BeginUpdate()
        With cmbIMAGENS.Items

            .Clear()

            For X As Integer = 0 To lstTEMPLATES.Count - 1
                .Add(String.Format(DLLSessao.TraduzPalavra("Biometria") & " {0}", (X + 1)))
            Next

        End With

        cmbIMAGENS.EndUpdate()

        ' The item count is used as a Boolean, so any nonzero count selects the first label.
        If cmbIMAGENS.Items.Count Then cmbIMAGENS.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Builds two lists of scanner types, one for cboTIPO_BIOMETRIA and one for cmbSEL_EQUIP,
    ''' holding only the types present in tipos_scanner and in a fixed order. Only the first list
    ''' can hold the "Não Informado" (-1) entry.
    ''' </summary>
    Private Sub EncheComboBiometria(Optional ByVal EsconderNaoInformado As Boolean = False)
        Dim dt As New DataTable
        dt.Columns.Add("id", GetType(ScannersDigitais.TiposBiometrias))
        dt.Columns.Add("texto", GetType(String))

        Dim dtEquip As New DataTable
        dtEquip.Columns.Add("id", GetType(ScannersDigitais.TiposBiometrias))
        dtEquip.Columns.Add("texto", GetType(String))

        ' With EsconderNaoInformado set, the placeholder is left out and the type combo is locked.
        If EsconderNaoInformado = False Then
            dt.Rows.Add(CType(-1, ScannersDigitais.TiposBiometrias), "Não Informado")
            cboTIPO_BIOMETRIA.Enabled = True
        Else
            cboTIPO_BIOMETRIA.Enabled = False
        End If

        If Array.IndexOf(Me.tipos_scanner, ScannersDigitais.TiposBiometrias.Henry7x) > -1 Then
            dt.Rows.Add(ScannersDigitais.TiposBiometrias.Henry7x, "Henry 7x")
            dtEquip.Rows.Add(ScannersDigitais.TiposBiometrias.Henry7x, "Henry 7x")
        End If

        If Array.IndexOf(Me.tipos_scanner, ScannersDigitais.TiposBiometrias.Topdata) > -1 Then
            dt.Rows.Add(ScannersDigitais.TiposBiometrias.Topdata, "Topdata")
            dtEquip.Rows.Add(ScannersDigitais.TiposBiometrias.Topdata, "Topdata")
        End If
        If Array.IndexOf(Me.tipos_scanner, ScannersDigitais.TiposBiometrias.Handkey) > -1 Then
            dt.Rows.Add(ScannersDigitais.TiposBiometrias.Handkey, "Handkey")
            dtEquip.Rows.Add(ScannersDigitais.TiposBiometrias.Handkey, "Handkey")
        End If

        If Array.IndexOf(Me.tipos_scanner, ScannersDigitais.TiposBiometrias.DigiconSagem) > -1 Then
            dt.Rows.Add(ScannersDigitais.TiposBiometrias.DigiconSagem, "Digicon/Sagem")
            dtEquip.Rows.Add(ScannersDigitais.TiposBiometrias.DigiconSagem, "Digicon/Sagem")
        End If

        If Array.IndexOf(Me.tipos_scanner, ScannersDigitais.TiposBiometrias.TecnibraIhm) > -1 Then
            dt.Rows.Add(ScannersDigitais.TiposBiometrias.TecnibraIhm, "Tecnibra")
            dtEquip.Rows.Add(ScannersDigitais.TiposBiometrias.TecnibraIhm, "Tecnibra")
        End If

        If Array.IndexOf(Me.tipos_scanner, ScannersDigitais.TiposBiometrias.TrixXTM) > -1 Then
            dt.Rows.Add(ScannersDigitais.TiposBiometrias.TrixXTM, "Trix XTM")
            dtEquip.Rows.Add(ScannersDigitais.TiposBiometrias.TrixXTM, "Trix XTM")
        End If

        If Array.IndexOf(Me.tipos_scanner, ScannersDigitais.TiposBiometrias.PrimmeArgos) > -1 Then
            dt.Rows.Add(ScannersDigitais.TiposBiometrias.PrimmeArgos, "Primme / Argos")
            dtEquip.Rows.Add(ScannersDigitais.TiposBiometrias.PrimmeArgos, "Primme / Argos")
        End If

        If Array.IndexOf(Me.tipos_scanner, ScannersDigitais.TiposBiometrias.Galnelia) > -1 Then
            dt.Rows.Add(ScannersDigitais.TiposBiometrias.Galnelia, "Galnelia")
            dtEquip.Rows.Add(ScannersDigitais.TiposBiometrias.Galnelia, "Galnelia")
        End If

        ' Anviz is shown as "BioIT" when USAR_BIOIT is on, matching the code swap in CarregaDados
        ' and btnDIG_OK_Click.
        If Array.IndexOf(Me.tipos_scanner, ScannersDigitais.TiposBiometrias.Anviz) > -1 Then
            Dim BiometriaTexto As String = "Anviz"

            Dim usar_bioit As Boolean
            Boolean.TryParse(DLLSessao.LerConfig("USAR_BIOIT"), usar_bioit)

            If usar_bioit Then BiometriaTexto = "BioIT"

            dt.Rows.Add(ScannersDigitais.TiposBiometrias.Anviz, BiometriaTexto)
            dtEquip.Rows.Add(ScannersDigitais.TiposBiometrias.Anviz, BiometriaTexto)
        End If

        With cboTIPO_BIOMETRIA
            .DisplayMember = "texto"
            .ValueMember = "id"
            .DataSource = dt
        End With

        With cmbSEL_EQUIP
            .DisplayMember = "texto"
            .ValueMember = "id"
            .DataSource = dtEquip
        End With

    End Sub

#End Region

#Region "VISUALIZAR IMAGENS"

    Private Sub cmdPIC_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPIC_FECHAR.Click
        pnlVER_DIGITAL.Visible = False
    End Sub

    ''' <summary>
    ''' The selected label's index picks the reading in lstTEMPLATES whose image is shown.
    ''' </summary>
    Private Sub cmdABRIR_IMAGEM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdABRIR_IMAGEM.Click
        If cmbIMAGENS.SelectedIndex < 0 Then
            Beep()
            Exit Sub
        End If

        picVER_DIGITAL.Image = lstTEMPLATES.Item(cmbIMAGENS.SelectedIndex).Imagem

        pnlVER_DIGITAL.Visible = True
        pnlVER_DIGITAL.BringToFront()
    End Sub

#End Region

#Region "ALTERAÇÃO DE DIGITAL"

    ''' <summary>
    ''' Loads the current grid row and its stored record into the edit panel. A later OK then
    ''' updates that record.
    ''' </summary>
    Private Sub CarregaDados()
        Dim objPESDIGITAL As New Galnelia.Comum.PessoasDigitais(DLLSessao)
        Dim stDIGITAL As New Galnelia.Comum.PessoasDigitais.stuDIGITAL

        Dim objTEMPLATES As New Galnelia.Comum.ScannersDigitais.TemplateScanner

        Dim objUSUARIOS As New Galnelia.Comum.Usuarios(DLLSessao)

        If IsNothing(dgvGRADE.CurrentRow) Then Exit Sub

        ' A capture or edit already open in pnlDIGITAL has to be finished first.
        If pnlDIGITAL.Visible = True Then
            MsgBox(DLLSessao.TraduzPalavra("Você deve terminar a tarefa atual antes de alterar uma biometria"), MsgBoxStyle.Exclamation)
        Else
            Call LimpaPrimeiraDigital()
            Dim dr As DataGridViewRow = dgvGRADE.CurrentRow

            Me.cmbIMAGENS.Enabled = True
            Me.cmdABRIR_IMAGEM.Enabled = True

            txtDEDO.Text = dr.Cells("dedo_nome").Value.ToString

            Dim usar_bioit As Boolean
            Boolean.TryParse(DLLSessao.LerConfig("USAR_BIOIT"), usar_bioit)

            If usar_bioit Then
                ' The stored "Anviz" code is shown as "BioIT" when USAR_BIOIT is on, and
                ' btnDIG_OK_Click swaps it back on save.
                txtCODIGO.Text = dr.Cells("template_codigo").Value.ToString.Replace("Anviz", "BioIT")
            Else
                txtCODIGO.Text = dr.Cells("template_codigo").Value.ToString
            End If

            chkMASTER.Checked = dr.Cells("master").Value
            chkPANICO.Checked = dr.Cells("panico").Value

            If IsDBNull(dr.Cells("texto_qualidade").Value) Then
                txtQUALIDADE.Text = ""
            Else
                txtQUALIDADE.Text = dr.Cells("texto_qualidade").Value.ToString
            End If

            ' Fills stDIGITAL from the stored record with this id. Its images, template, quality
            ' and audit data are used below.
            objPESDIGITAL.LocalizarDigital(dr.Cells("ID").Value, stDIGITAL)

            Me.lstTEMPLATES.Clear()

            If IsNothing(stDIGITAL.ImagensDigitais) = False Then
                For X As Integer = 0 To stDIGITAL.ImagensDigitais.Length - 1
                    objTEMPLATES.Imagem = stDIGITAL.ImagensDigitais(X)

                    lstTEMPLATES.Add(objTEMPLATES)
                Next
            End If

            EncheCombos()
            ' Starts from NaoInformado. When the row has a type, the type combo is locked and set
            ' to that type, and it stays unselected (-1) if no entry matches.
            Me.tipo_biometria_selecionada = ScannersDigitais.TiposBiometrias.NaoInformado
            If String.IsNullOrEmpty(dr.Cells("tipo_biometria").Value.ToString) = False Then
                cboTIPO_BIOMETRIA.Enabled = False
                Me.tipo_biometria_selecionada = CType(dr.Cells("tipo_biometria").Value.ToString, Galnelia.Comum.ScannersDigitais.TiposBiometrias)

                cboTIPO_BIOMETRIA.SelectedIndex = -1
                For X As Integer = 0 To cboTIPO_BIOMETRIA.Items.Count - 1
                    ' Each item is a DataRowView from the table built in EncheComboBiometria, so
                    ' its "id" column is compared as a number.
                    If CShort(DirectCast(cboTIPO_BIOMETRIA.Items(X), DataRowView).Item("id")) = Me.tipo_biometria_selecionada Then
                        cboTIPO_BIOMETRIA.SelectedIndex = X
                    End If
                Next
            Else
                cboTIPO_BIOMETRIA.Enabled = True
            End If

            objTEMPLATES.Imagem = Nothing
            objTEMPLATES.Template = stDIGITAL.Template
            objTEMPLATES.Qualidade = stDIGITAL.TemplateQualidade

            ' Setting melhor_template to the stored template and quality lets an OK with no new
            ' capture save them unchanged.
            melhor_template = objTEMPLATES

            txtINCLUIDO.Text = objUSUARIOS.RetornaNome(stDIGITAL.ControleReg.CriacaoIDUsuario) & " - " & stDIGITAL.ControleReg.CriacaoData.ToString("dd/MM/yyyy HH:mm:ss")
            ' The modification line is written only when a modifying user id is nonzero.
            If stDIGITAL.ControleReg.AlteracaoIDUsuario <> 0 Then
                txtALTERADO.Text = objUSUARIOS.RetornaNome(stDIGITAL.ControleReg.AlteracaoIDUsuario) & " - " & stDIGITAL.ControleReg.AlteracaoData.ToString("dd/MM/yyyy HH:mm:ss")
            End If

            pnlUSUARIOS.Visible = True

            ' The record id in Tag switches btnDIG_OK_Click to AlterarDigital.
            pnlDIGITAL.Tag = dr.Cells("ID").Value
            pnlDIGITAL.Height = 345
            CentralizaObjeto(pnlDIGITAL, Me)
            pnlDIGITAL.Visible = True
            pnlDIGITAL.BringToFront()

            ' Handkey, and Tecnibra when cmbCAP_EQUIP's value is 0, show a fixed picture, and the
            ' image viewer controls are disabled.
            If Me.tipo_biometria_selecionada = Galnelia.Comum.ScannersDigitais.TiposBiometrias.Handkey Then
                Me.imgDIG_PRINC.Image = My.Resources.mao
                Me.cmbIMAGENS.Enabled = False
                Me.cmdABRIR_IMAGEM.Enabled = False
            ElseIf Me.tipo_biometria_selecionada = Galnelia.Comum.ScannersDigitais.TiposBiometrias.TecnibraIhm And CInt(Me.cmbCAP_EQUIP.SelectedValue) = 0 Then
                Me.imgDIG_PRINC.Image = My.Resources.biometria
                Me.cmbIMAGENS.Enabled = False
                Me.cmdABRIR_IMAGEM.Enabled = False
            End If

            dr = Nothing

        End If
    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        CarregaDados()
    End Sub

    ''' <summary>
    ''' Beeps when no row is current. Otherwise it loads the row just as a double-click does.
    ''' </summary>
    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        CarregaDados()
    End Sub

#End Region

    ''' <summary>
    ''' Only hides the communication panel.
    ''' </summary>
    Private Sub btnCOM_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCOM_FECHAR.Click
        pnlCOMUNICAR.Visible = False
    End Sub

End Class
