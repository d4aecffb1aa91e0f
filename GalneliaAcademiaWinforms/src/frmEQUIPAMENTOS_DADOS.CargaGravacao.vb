Imports Galnelia.Comum
Imports Galnelia.Comum.Equipamentos

Partial Public Class frmEQUIPAMENTOS_DADOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The record as last loaded or saved. Fields the form does not show (Config, parking,
    ''' refectory...) keep their stored values when the record is saved again.
    ''' </summary>
    Private dadosEquipamento As stuEQUIPAMENTO

#Region "Abertura"

    ''' <summary>
    ''' Fills every combo, starts in the Incluir state with id 0, and runs each check box handler
    ''' once so the dependent controls match the boxes' initial state. Carrega_dados runs later for
    ''' an edit and overwrites all of this.
    ''' </summary>
    Private Sub frmEQUIPAMENTOS_DADOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, ToolTip)
        Text = Text & " " & DLLSessao.TraduzPalavra("Equipamentos", False, False)

        ' The three option panels are centred on the form.
        CentralizaObjeto(pnlOPCOES, Me)
        CentralizaObjeto(pnlCONSISTENCIA, Me)
        CentralizaObjeto(pnlPROCESSO, Me)

        EncheCombos()

        ' EncheCombos has already listed consistency devices using the id held at that point;
        ' Carrega_dados lists them again once the real id is known.
        xID_EQUIPAMENTOS = 0
        lblSTATUS.Text = DLLSessao.TraduzPalavra("Incluir", False, False)
        chkATIVAR_CheckedChanged(Nothing, Nothing)
        chkONLINE_CheckedChanged(Nothing, Nothing)
        chkCATRACA_CheckedChanged(Nothing, Nothing)
        chkDRV_CAMERA_CheckedChanged(Nothing, Nothing)
        chkIGNORAR_REGS_CheckedChanged(Nothing, Nothing)
        chkREVISTA_CheckedChanged(Nothing, Nothing)
        ' Lays out the form for the model row selected first by the binding.
        Ajusta_Modelo(CByte(cboMODELO.SelectedValue))
    End Sub

    Private Sub frmEQUIPAMENTOS_DADOS_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Loading fills the controls through their change handlers; only later edits count.
        alterou_dados = False
        txtCODIGO.Focus()
    End Sub

    Private Sub frmEQUIPAMENTOS_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Binds every lookup list the form uses. It must run before Carrega_dados, which selects
    ''' values in these combos.
    ''' </summary>
    Private Sub EncheCombos()
        Dim clsCON As New Consultas(DLLSessao)
        Dim tabela As DataTable

        ' Models: the built-in catalogue and the models registered in equipamentos_modelos.
        tabela = New ListaEquipamentosDisponiveis(DLLSessao, True).RetornaLista(True)
        ' A computed column joins brand and model for display; for marca A and modelo B the combo
        ' shows A - B.
        tabela.Columns.Add("nome", GetType(String), "marca + ' - ' + modelo")
        cboMODELO.DisplayMember = "nome"
        cboMODELO.ValueMember = "id"
        ' The display and value members are set before DataSource, so the binding uses them from
        ' the start.
        cboMODELO.DataSource = tabela

        cboAMBIENTE.DisplayMember = "descricao"
        cboAMBIENTE.ValueMember = "id"
        ' The blank first row (id 0) lets the environment be left empty.
        cboAMBIENTE.DataSource = ComLinhaVazia(clsCON.RetornaTabela("select id, descricao from ambientes order by descricao", 0, False))

        ' Concentrators are the Henry controllers (model 9).
        cboCONCENTRADOR.DisplayMember = "descricao"
        cboCONCENTRADOR.ValueMember = "id"
        cboCONCENTRADOR.DataSource = ComLinhaVazia(clsCON.RetornaTabela("select id, descricao from equipamentos where tipo = 9 order by descricao", 0, False))

        cboCAMERA.DisplayMember = "descricao"
        cboCAMERA.ValueMember = "id"
        ' Cameras get no blank row; -1 means none, and the save stores 0 unless the camera check
        ' box is on.
        cboCAMERA.DataSource = clsCON.RetornaTabela("select id, descricao from cameras order by descricao", 0, False)
        cboCAMERA.SelectedIndex = -1

        Dim processos As DataTable = clsCON.RetornaTabela("select id, descricao from processos order by descricao", 0, False)
        For Each combo As Galnelia.ControlsNet.secCOMBOBOX In New Galnelia.ControlsNet.secCOMBOBOX() {cboPROC_LIBERADO, cboPROC_NEGADO, cboPROC_CONECTADO, cboPROC_DESCONECTADO}
            combo.DisplayMember = "descricao"
            combo.ValueMember = "id"
            ' Each combo gets its own copy, because combos bound to the same table share one
            ' position and would move together.
            combo.DataSource = processos.Copy
            ' -1 means no process; ProcessoSelecionado turns that into 0.
            combo.SelectedIndex = -1
        Next

        ' Only Entrada and Saida are offered. Nenhum is expressed by leaving chkIGNORAR_REGS
        ' unchecked.
        tabela = New DataTable
        tabela.Columns.Add("id", GetType(Byte))
        tabela.Columns.Add("descricao", GetType(String))
        tabela.Rows.Add(CByte(TiposIgnorarRegistro.Entrada), DLLSessao.TraduzPalavra("Entrada", False, False))
        tabela.Rows.Add(CByte(TiposIgnorarRegistro.Saida), DLLSessao.TraduzPalavra("Saída", False, False))
        cmbIGNORAR_REGS.DisplayMember = "descricao"
        cmbIGNORAR_REGS.ValueMember = "id"
        cmbIGNORAR_REGS.DataSource = tabela
        cmbIGNORAR_REGS.SelectedIndex = -1

        ' Depends on xID_EQUIPAMENTOS to leave this device out of its own list.
        ListaEquipamentosConsistencia()
    End Sub

    ''' <summary>
    ''' Puts an empty first row (id 0) in a lookup table, the entry ConsisteDados selects when the
    ''' combo is left empty.
    ''' </summary>
    Private Function ComLinhaVazia(ByVal tabela As DataTable) As DataTable
        ' The table must have id and descricao columns. The row goes to index 0, so it is the
        ' first item, and its id 0 is the same 0 the save stores for none.
        Dim linha As DataRow = tabela.NewRow
        linha("id") = 0
        linha("descricao") = ""
        tabela.Rows.InsertAt(linha, 0)
        Return tabela
    End Function

    ''' <summary>
    ''' The other devices, any of which may join this one's entry/exit consistency group.
    ''' </summary>
    Private Sub ListaEquipamentosConsistencia()
        ' With xID_EQUIPAMENTOS at 0 (a new device) the query leaves out only a row whose id is 0.
        Dim clsCON As New Consultas(DLLSessao)
        clsCON.PreparaSelectComando("select id, descricao from equipamentos where id <> @id order by descricao")
        clsCON.Insere_Parametro("@id", xID_EQUIPAMENTOS, Galnelia.DBA.TiposCampos.Inteiro)
        Dim tabela As DataTable = clsCON.RetornaSelectComando

        ' Rebinding replaces the items and their check marks, so Carrega_dados sets the checks
        ' after calling this.
        lstEQUIPAMENTOS.DataSource = Nothing
        lstEQUIPAMENTOS.DisplayMember = "descricao"
        lstEQUIPAMENTOS.ValueMember = "id"
        lstEQUIPAMENTOS.DataSource = tabela
    End Sub

    ''' <summary>
    ''' Loads one device into the form (called by frmEQUIPAMENTOS after the form is shown).
    ''' </summary>
    Public Sub Carrega_dados(ByVal xID As Integer)
        ' If LocalizarEquipamento fails, the form keeps its Incluir state and no field is touched.
        Cursor.Current = Cursors.WaitCursor

        Dim objEQUIP As New Equipamentos(DLLSessao)
        Dim dados As New stuEQUIPAMENTO

        If objEQUIP.LocalizarEquipamento(xID, dados) Then
            ' The whole struct is kept, so SalvaDados can start from it and keep fields the form
            ' does not show.
            dadosEquipamento = dados
            xID_EQUIPAMENTOS = xID
            ' Listed again now that the id is known, so the device itself is left out of its own
            ' group.
            ListaEquipamentosConsistencia()

            txtCODIGO.Text = dados.Codigo
            txtDESCRICAO.Text = dados.Descricao

            ' Ajusta_Modelo is called directly as well as through the combo's handler; the
            ' alterou_dados set by that handler is cleared at the end of the load.
            cboMODELO.SelectedValue = CInt(dados.Tipo)
            Ajusta_Modelo(dados.Tipo)

            ' The version is used only when Ajusta_Modelo enabled it. A stored VersaoEpron of 7
            ' looks for the item 7x; with no match FindStringExact gives -1 and nothing is
            ' selected. The link types are then rebuilt for that version.
            If cboVERSAO.Enabled Then
                cboVERSAO.SelectedIndex = cboVERSAO.FindStringExact(dados.VersaoEpron.ToString & "x")
                AjustaTipoComunicacaoVelocidades(dados.Tipo, cboVERSAO.Text)
            End If

            ' Ajusta_Comunicacao clears the IP and port for types that do not use them, so both
            ' are filled in after it.
            cboCOMUNICACAO.SelectedValue = CInt(dados.TipoComunicacao)
            Ajusta_Comunicacao(cboCOMUNICACAO.Text)
            ' A speed of 0 keeps the current selection, which is 9600 when the list was first
            ' filled.
            If dados.Velocidade > 0 Then cboVELOCIDADE.SelectedIndex = cboVELOCIDADE.FindStringExact(dados.Velocidade.ToString)
            ' Port 0 is shown as an empty box; the save turns an empty box back into 0 through
            ' Val.
            txtPORTA.Text = If(dados.PortaCOM > 0, dados.PortaCOM.ToString, "")
            txtIP.Text = dados.IP

            chkONLINE.Checked = dados.Online
            chkCATRACA.Checked = dados.Catraca
            chkGIRO.Checked = dados.ControlarGiro
            chkLADO.Checked = dados.LadoAutomatico
            chkSENHA.Checked = dados.SolicitarSenha
            chkURNA.Checked = dados.ControlarUrna
            chkVISITANTES.Checked = dados.DesativarVisitantes
            chkDESCRIPTOGRAFIA.Checked = dados.UsarDescriptografia
            chkACESSO_ENTRADA.Checked = dados.AcessoAEmpresa
            chkCOMUNICAR_SERVIDOR.Checked = dados.ComunicarServidor

            txtTEMPO_MSG.Text = If(dados.TempoMsg > 0, dados.TempoMsg.ToString, "")
            ' One number holds both the switch and the count: 5 gives a checked box with 5, and 0
            ' gives an unchecked box with empty text.
            chkREVISTA.Checked = dados.RevistaAcessos > 0
            txtREVISTA.Text = If(dados.RevistaAcessos > 0, dados.RevistaAcessos.ToString, "")

            ' Nenhum means the feature is off; any other value checks the box and selects that
            ' type.
            chkIGNORAR_REGS.Checked = dados.IgnorarRegistro <> TiposIgnorarRegistro.Nenhum
            If chkIGNORAR_REGS.Checked Then cmbIGNORAR_REGS.SelectedValue = CByte(dados.IgnorarRegistro)

            ' An id of 0 selects the blank row added by ComLinhaVazia.
            cboAMBIENTE.SelectedValue = dados.AmbienteID
            cboCONCENTRADOR.SelectedValue = dados.ControladorID

            ' A camera id of 0 means no camera, leaving the box unchecked and the combo empty.
            chkDRV_CAMERA.Checked = dados.CameraID > 0
            If dados.CameraID > 0 Then cboCAMERA.SelectedValue = dados.CameraID

            SelecionaProcesso(cboPROC_LIBERADO, dados.ProcessoLiberadoID)
            SelecionaProcesso(cboPROC_NEGADO, dados.ProcessoNegadoID)
            SelecionaProcesso(cboPROC_CONECTADO, dados.ProcessoConectadoID)
            SelecionaProcesso(cboPROC_DESCONECTADO, dados.ProcessoDesconectadoID)

            ' The consistency group: the devices stored with this one in equipamentos_consistencia.
            Dim grupo As String = objEQUIP.RetornaConsistencias(xID)
            ' An empty group string means this device has no consistency partners.
            chkATIVAR.Checked = grupo <> ""
            If grupo <> "" Then
                ' The group text is a parenthesised, comma-separated list. For (3, 7), Trim drops
                ' the parentheses, Split gives 3 and 7 with spaces, and Trim on each gives 3 and
                ' 7.
                Dim ids As New List(Of String)(grupo.Trim("("c, ")"c).Split(","c).Select(Function(x) x.Trim))
                For i As Integer = 0 To lstEQUIPAMENTOS.Items.Count - 1
                    ' The comparison is on text, so each list item's id is turned into a string
                    ' before Contains.
                    lstEQUIPAMENTOS.SetItemChecked(i, ids.Contains(CType(lstEQUIPAMENTOS.Items(i), DataRowView)("id").ToString))
                Next
            End If

            ' Fills the created and changed boxes from the record's audit columns.
            MostraUsuarios(xID)

            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar", False, False)

            Dim restricoes As New RestricoesCadastros(DLLSessao)
            ' restri_alt makes SalvaDados return True without writing anything, so the form can
            ' still close normally.
            If restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Equipamentos, RestricoesCadastros.TiposAcao.Alterar) Then
                btnCONCLUIR.Enabled = False
                restri_alt = True
            End If

            ' Filling the controls raised their change handlers; only edits made after the load
            ' should count.
            alterou_dados = False
        End If

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' An id of 0 or less means none and clears the selection instead of looking for a missing
    ''' value.
    ''' </summary>
    Private Sub SelecionaProcesso(ByVal combo As Galnelia.ControlsNet.secCOMBOBOX, ByVal ProcessoID As Integer)
        If ProcessoID > 0 Then
            combo.SelectedValue = ProcessoID
        Else
            combo.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Each box shows the user's name and the time in dd/MM/yyyy HH:mm:ss format, and only when
    ''' both the user id and the date are non-null.
    ''' </summary>
    Private Sub MostraUsuarios(ByVal xID As Integer)
        Dim clsCON As New Consultas(DLLSessao)
        Dim objUSU As New Usuarios(DLLSessao)

        clsCON.PreparaSelectComando("select criacao_usu_id, criacao_data, alteracao_usu_id, alteracao_data from equipamentos where id = @id")
        clsCON.Insere_Parametro("@id", xID, Galnelia.DBA.TiposCampos.Inteiro)
        Dim tabela As DataTable = clsCON.RetornaSelectComando

        txtINCLUIDO.Text = ""
        txtALTERADO.Text = ""
        ' Both boxes are cleared first, so a missing row or null columns leave them empty and not
        ' stale.
        If tabela.Rows.Count = 0 Then Exit Sub

        With tabela.Rows(0)
            If Not IsDBNull(.Item("criacao_usu_id")) AndAlso Not IsDBNull(.Item("criacao_data")) Then
                txtINCLUIDO.Text = objUSU.RetornaNome(CInt(.Item("criacao_usu_id"))) & " - " & CDate(.Item("criacao_data")).ToString("dd/MM/yyyy HH:mm:ss")
            End If
            If Not IsDBNull(.Item("alteracao_usu_id")) AndAlso Not IsDBNull(.Item("alteracao_data")) Then
                txtALTERADO.Text = objUSU.RetornaNome(CInt(.Item("alteracao_usu_id"))) & " - " & CDate(.Item("alteracao_data")).ToString("dd/MM/yyyy HH:mm:ss")
            End If
        End With
    End Sub

#End Region

#Region "Tipo de Comunicação"

    ''' <summary>
    ''' Fills the link types the model (and, for Henry, the Epron version) can use, and the serial
    ''' speeds.
    ''' </summary>
    Private Sub AjustaTipoComunicacaoVelocidades(ByVal id As Byte, ByVal versao As String)
        ' Every branch adds at least one type, which the Enabled check below relies on when it
        ' reads tipos(0).
        Dim tipos As New List(Of TipoComunicacao)

        Select Case id
            Case 0, 1, 3, 4, 7, 9, 10
                tipos.AddRange({TipoComunicacao.Serial, TipoComunicacao.TcpIP})
                ' Only version 7x adds modem, USB and GPRS for these models.
                If versao = "7x" Then tipos.AddRange({TipoComunicacao.Modem, TipoComunicacao.USB, TipoComunicacao.GPRS})
            Case Equipamento.HenryClock
                tipos.AddRange({TipoComunicacao.Serial, TipoComunicacao.TcpIP, TipoComunicacao.USB})
            Case 5, 12
                tipos.AddRange({TipoComunicacao.Serial, TipoComunicacao.TcpIP})
            Case 14
                tipos.AddRange({TipoComunicacao.Serial, TipoComunicacao.TcpIP, TipoComunicacao.Modem})
            Case Equipamento.ControleAcesso
                tipos.Add(TipoComunicacao.Nenhum)
            Case 8, 11, 15, 16, 17, 18, 20
                tipos.Add(TipoComunicacao.TcpIP)
            Case Else
                tipos.AddRange({TipoComunicacao.TcpIP, TipoComunicacao.Serial})
        End Select

        ' The current choice is saved before rebinding, so it can be restored if the new model
        ' still allows it.
        Dim atual As Object = cboCOMUNICACAO.SelectedValue

        Dim tabela As New DataTable
        tabela.Columns.Add("id", GetType(Integer))
        tabela.Columns.Add("descricao", GetType(String))
        For Each tipo As TipoComunicacao In tipos
            tabela.Rows.Add(CInt(tipo), NomeComunicacao(tipo))
        Next

        cboCOMUNICACAO.DisplayMember = "descricao"
        cboCOMUNICACAO.ValueMember = "id"
        cboCOMUNICACAO.DataSource = tabela
        ' The old choice comes back only if it is still allowed. Otherwise the combo keeps the row
        ' the binding selected, for example TCP/IP when a Serial device switches to a model that
        ' offers TCP/IP only.
        If atual IsNot Nothing AndAlso IsNumeric(atual) AndAlso tipos.Contains(CType(CInt(atual), TipoComunicacao)) Then cboCOMUNICACAO.SelectedValue = CInt(atual)
        ' The combo is disabled only when Nenhum is the single option.
        cboCOMUNICACAO.Enabled = tipos.Count > 1 OrElse tipos(0) <> TipoComunicacao.Nenhum

        ' The speed list is filled by code; Tag keeps its change handler from marking an edit.
        cboVELOCIDADE.Tag = "at"
        ' The speed list is filled once; later calls keep the user's choice. Index 2 is 9600.
        If cboVELOCIDADE.Items.Count = 0 Then
            cboVELOCIDADE.Items.AddRange(New Object() {"2400", "4800", "9600", "19200", "38400", "57600", "115200"})
            cboVELOCIDADE.SelectedIndex = 2
        End If
        cboVELOCIDADE.Tag = Nothing

        ' Enables the fields for whichever type is selected after the rebind. This also sets
        ' alterou_dados.
        Ajusta_Comunicacao(cboCOMUNICACAO.Text)
    End Sub

    ''' <summary>
    ''' Ajusta_Comunicacao matches these display texts, so renaming one changes which fields it
    ''' enables.
    ''' </summary>
    Private Function NomeComunicacao(ByVal tipo As TipoComunicacao) As String
        Select Case tipo
            Case TipoComunicacao.TcpIP : Return "TCP/IP"
            Case TipoComunicacao.Nenhum : Return DLLSessao.TraduzPalavra("Nenhuma", False, False)
            Case Else : Return tipo.ToString
        End Select
    End Function

    ''' <summary>
    ''' Enables the fields the chosen link type uses: the IP for TCP/IP, GPRS and modem, the port
    ''' for serial, parallel and modem, the speed for serial. Fields a type does not use are
    ''' cleared.
    ''' </summary>
    Private Sub Ajusta_Comunicacao(ByVal texto As String)
        ' For example, Modem enables both the IP and the port but not the speed; only Serial
        ' enables the speed.
        Dim usaIP As Boolean = texto = "TCP/IP" OrElse texto = "GPRS" OrElse texto = "Modem"
        Dim usaPorta As Boolean = texto = "Serial" OrElse texto = "Paralela" OrElse texto = "Modem"
        Dim usaVelocidade As Boolean = texto = "Serial"

        lblIP.Enabled = usaIP
        txtIP.Enabled = usaIP
        If Not usaIP Then txtIP.Text = ""

        lblPORTA.Enabled = usaPorta
        txtPORTA.Enabled = usaPorta
        ' MostraResultado uses this label text in its empty-port message.
        lblPORTA.Text = DLLSessao.TraduzPalavra(If(texto = "Paralela", "Porta LPT", "Porta COM"), False, False)
        If Not usaPorta Then txtPORTA.Text = ""

        lblVELOCIDADE.Enabled = usaVelocidade
        cboVELOCIDADE.Enabled = usaVelocidade

        ' Also set during loading; Carrega_dados and the Shown handler clear it afterwards.
        alterou_dados = True
    End Sub

    Private Sub cboMODELO_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMODELO.SelectedIndexChanged
        ' Skips the event when nothing is selected or the value is not numeric, so CByte cannot
        ' fail.
        If cboMODELO.SelectedIndex = -1 OrElse Not IsNumeric(cboMODELO.SelectedValue) Then Exit Sub
        Ajusta_Modelo(CByte(cboMODELO.SelectedValue))
        alterou_dados = True
    End Sub

#End Region

#Region "Gravação"

    ''' <summary>
    ''' Validates and saves the device, then its consistency group. A new device takes the ID
    ''' given by the database. Returns False when something was refused.
    ''' </summary>
    Private Function SalvaDados() As Boolean
        ' For a user restricted from altering, the save is skipped but reported as done, so
        ' btnCONCLUIR_Click still closes the form.
        If restri_alt Then Return True
        ' When ConsisteDados returns False the save stops before anything is written.
        If Not ConsisteDados() Then Return False

        Dim objEQUIP As New Equipamentos(DLLSessao)
        ' Starts from the loaded record, so fields this form never shows keep their stored values;
        ' a new device starts from the default struct.
        Dim dados As stuEQUIPAMENTO = dadosEquipamento
        Dim resultado As ResultadoGravacaoEquipamento

        dados.Codigo = txtCODIGO.Text.Trim
        dados.Descricao = txtDESCRICAO.Text.Trim
        dados.Tipo = CByte(cboMODELO.SelectedValue)
        dados.Online = chkONLINE.Checked
        ' Val reads the leading number, so the item 7x gives VersaoEpron 7, which Carrega_dados
        ' turns back into 7x.
        dados.VersaoEpron = If(cboVERSAO.Enabled AndAlso cboVERSAO.Text.Length > 0, CInt(Val(cboVERSAO.Text)), 0)
        ' No selected type is stored as Nenhum.
        dados.TipoComunicacao = If(cboCOMUNICACAO.SelectedValue Is Nothing, TipoComunicacao.Nenhum, CType(CInt(cboCOMUNICACAO.SelectedValue), TipoComunicacao))
        ' The speed is stored only when it is enabled (Serial); for example, 9600 becomes 9600,
        ' and any other type stores 0.
        dados.Velocidade = If(cboVELOCIDADE.Enabled, CInt(Val(cboVELOCIDADE.Text)), 0)
        ' Val of an empty box is 0, so a cleared port is saved as 0.
        dados.PortaCOM = CShort(Val(txtPORTA.Text))
        dados.IP = txtIP.Text.Trim
        dados.Catraca = chkCATRACA.Checked
        dados.ControlarGiro = chkGIRO.Checked
        dados.LadoAutomatico = chkLADO.Checked
        dados.SolicitarSenha = chkSENHA.Checked
        dados.ControlarUrna = chkURNA.Checked
        dados.DesativarVisitantes = chkVISITANTES.Checked
        dados.UsarDescriptografia = chkDESCRIPTOGRAFIA.Checked
        dados.AcessoAEmpresa = chkACESSO_ENTRADA.Checked
        dados.ComunicarServidor = chkCOMUNICAR_SERVIDOR.Checked
        ' An empty box is saved as 0, which Carrega_dados shows as empty again.
        dados.TempoMsg = CInt(Val(txtTEMPO_MSG.Text))
        dados.RevistaAcessos = If(chkREVISTA.Checked, CInt(Val(txtREVISTA.Text)), 0)
        ' A checked box with no type chosen saves Nenhum, so the box comes back unchecked on the
        ' next load.
        dados.IgnorarRegistro = If(chkIGNORAR_REGS.Checked AndAlso cmbIGNORAR_REGS.SelectedIndex <> -1, CType(CByte(cmbIGNORAR_REGS.SelectedValue), TiposIgnorarRegistro), TiposIgnorarRegistro.Nenhum)
        dados.AmbienteID = If(cboAMBIENTE.SelectedValue Is Nothing, 0, CInt(cboAMBIENTE.SelectedValue))
        dados.ControladorID = If(cboCONCENTRADOR.SelectedValue Is Nothing, 0, CInt(cboCONCENTRADOR.SelectedValue))
        ' The camera is kept only while its check box is on; otherwise 0 is stored even if a
        ' camera is still selected.
        dados.CameraID = If(chkDRV_CAMERA.Checked AndAlso cboCAMERA.SelectedValue IsNot Nothing, CInt(cboCAMERA.SelectedValue), 0)
        dados.ProcessoLiberadoID = ProcessoSelecionado(cboPROC_LIBERADO)
        dados.ProcessoNegadoID = ProcessoSelecionado(cboPROC_NEGADO)
        dados.ProcessoConectadoID = ProcessoSelecionado(cboPROC_CONECTADO)
        dados.ProcessoDesconectadoID = ProcessoSelecionado(cboPROC_DESCONECTADO)
        ' A new device has no Config yet, so an empty string is stored.
        If dados.Config Is Nothing Then dados.Config = ""

        If xID_EQUIPAMENTOS = 0 Then
            resultado = objEQUIP.IncluirEquipamento(dados)
        Else
            resultado = objEQUIP.AlterarEquipamento(xID_EQUIPAMENTOS, dados)
        End If

        ' On a refusal the message is shown, the form stays open and the consistency group is left
        ' as it was.
        If Not MostraResultado(resultado) Then Return False

        If xID_EQUIPAMENTOS = 0 Then
            ' The new id is fetched by description; IncluirEquipamento refuses duplicate
            ' descriptions, so it names one device.
            xID_EQUIPAMENTOS = objEQUIP.RetornaID(dados.Descricao)
            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar", False, False)
        End If
        ' Later saves in the same session update this record instead of inserting it again.
        dados.ID = xID_EQUIPAMENTOS
        dadosEquipamento = dados

        ' The group is replaced as a whole: every link is deleted, then each checked device is
        ' added. With chkATIVAR unchecked, the device ends with no group.
        objEQUIP.ApagaConsistencia(xID_EQUIPAMENTOS)
        If chkATIVAR.Checked Then
            For Each item As Object In lstEQUIPAMENTOS.CheckedItems
                objEQUIP.IncluiConsistencia(xID_EQUIPAMENTOS, CInt(CType(item, DataRowView)("id")))
            Next
        End If

        alterou_dados = False

        ' The device list is refreshed only when that form is open.
        If Application.OpenForms("frmEQUIPAMENTOS") IsNot Nothing Then frmEQUIPAMENTOS.Atualiza_Grade()

        Return True
    End Function

    ''' <summary>
    ''' An empty combo text or no value gives 0, meaning no process.
    ''' </summary>
    Private Function ProcessoSelecionado(ByVal combo As Galnelia.ControlsNet.secCOMBOBOX) As Integer
        If combo.Text.Length = 0 OrElse combo.SelectedValue Is Nothing Then Return 0
        Return CInt(combo.SelectedValue)
    End Function

    ''' <summary>
    ''' Shows the message for a refused save and puts the focus on its field. True for OK.
    ''' </summary>
    Private Function MostraResultado(ByVal resultado As ResultadoGravacaoEquipamento) As Boolean
        ' Only OK returns True. Every other result, including values not listed, shows a message
        ' and returns False.
        Select Case resultado
            Case ResultadoGravacaoEquipamento.OK
                Return True
            Case ResultadoGravacaoEquipamento.CodigoVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo 'Código'", False, False), MsgBoxStyle.Exclamation)
                txtCODIGO.Focus()
            Case ResultadoGravacaoEquipamento.CodigoCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo 'Código' contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtCODIGO.Focus()
            Case ResultadoGravacaoEquipamento.CodigoDeveSerNumerico
                MsgBox(DLLSessao.TraduzPalavra("O campo 'Código' deve ser numérico para este modelo", False, False), MsgBoxStyle.Exclamation)
                txtCODIGO.Focus()
            Case ResultadoGravacaoEquipamento.DescricaoVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo 'Descrição'", False, False), MsgBoxStyle.Exclamation)
                txtDESCRICAO.Focus()
            Case ResultadoGravacaoEquipamento.DescricaoJaExistente
                MsgBox(DLLSessao.TraduzPalavra("Já existe um equipamento cadastrado com esta descrição", False, False), MsgBoxStyle.Exclamation)
                txtDESCRICAO.Focus()
            Case ResultadoGravacaoEquipamento.DescricaoCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo 'Descrição' contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtDESCRICAO.Focus()
            Case ResultadoGravacaoEquipamento.TipoVazio
                MsgBox(DLLSessao.TraduzPalavra("Selecione corretamente um modelo", False, False), MsgBoxStyle.Exclamation)
                cboMODELO.Focus()
            Case ResultadoGravacaoEquipamento.IPVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo 'Endereço IP'", False, False), MsgBoxStyle.Exclamation)
                txtIP.Focus()
            Case ResultadoGravacaoEquipamento.IPJaExistente
                MsgBox(DLLSessao.TraduzPalavra("Já existe um equipamento cadastrado com este endereço IP", False, False), MsgBoxStyle.Exclamation)
                txtIP.Focus()
            Case ResultadoGravacaoEquipamento.IPCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo 'Endereço IP' contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtIP.Focus()
            ' Both port cases use the label's current text, which reads Porta COM or Porta LPT.
            Case ResultadoGravacaoEquipamento.PortaComVazia, ResultadoGravacaoEquipamento.PortaLPTVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & lblPORTA.Text & "'", MsgBoxStyle.Exclamation)
                txtPORTA.Focus()
            Case ResultadoGravacaoEquipamento.VelocidadeVazia
                MsgBox(DLLSessao.TraduzPalavra("Selecione corretamente a velocidade de comunicação para o equipamento", False, False), MsgBoxStyle.Exclamation)
                cboVELOCIDADE.Focus()
            ' No field gets the focus here, because the configuration is not edited on this form.
            Case ResultadoGravacaoEquipamento.ConfigCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("As configurações do equipamento contêm caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
            Case ResultadoGravacaoEquipamento.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), MsgBoxStyle.Exclamation)
            Case ResultadoGravacaoEquipamento.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), MsgBoxStyle.Exclamation)
            Case Else
                MsgBox(DLLSessao.TraduzPalavra("Não foi possível salvar o equipamento", False, False), MsgBoxStyle.Exclamation)
        End Select
        Return False
    End Function

    Private Sub btnCONCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        ' The form closes only after a successful save, or after a skipped save for a restricted
        ' user.
        If SalvaDados() Then Me.Close()
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub txtDESCRICAO_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDESCRICAO.TextChanged
        alterou_dados = True
    End Sub

#End Region

End Class
