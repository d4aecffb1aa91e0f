' Shows and edits the stored configuration of one access-control device. Startup runs AjustaTela,
' EncheCombos and then CarregaConfigs. CarregaConfigs parses stEQUIP.Config into a stuConfig and
' copies its values into the controls. RetornaConfigs does the reverse and builds a stuConfig from
' the controls. AbreConfiguracoes fills stEQUIP before the form loads, because EncheCombos,
' CarregaConfigs and the chkINVERTIDA state all read it. The shared flag alterou_dados is set by
' every change handler and cleared at the end of loading, and the form refuses to close while
' thrCOMU is running.
Imports Galnelia.Comum.Henry6x
Imports System.Threading

Partial Public Class frmH6XCONFIG
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Locks the three barcode-digit options and their panel when Existe is True and shows
    ''' pnlREGISTROSOFF as the notice; False undoes both. Callers on any thread may use it.
    ''' </summary>
    Private Sub AvisoExistemRegistros(ByVal Existe As Boolean)

        If Me.InvokeRequired Then
            ' Re-enters this method on the UI thread through the dlgAvisoExistemRegistros
            ' delegate, passing Existe as the only argument. Invoke blocks the calling thread
            ' until the UI update has run.
            Me.Invoke(New dlgAvisoExistemRegistros(AddressOf AvisoExistemRegistros), New Object() {Existe})
        Else
            If Existe Then
                pnlDIGITOS.Enabled = False
                optDIGITOS_AUTOMATICOS.Enabled = False
                optPADRAO_HENRY.Enabled = False
                optDIGITOS_MANUAL.Enabled = False

                pnlREGISTROSOFF.Visible = True
            Else
                pnlDIGITOS.Enabled = True
                optDIGITOS_AUTOMATICOS.Enabled = True
                optPADRAO_HENRY.Enabled = True
                optDIGITOS_MANUAL.Enabled = True

                pnlREGISTROSOFF.Visible = False
            End If
        End If
    End Sub

    Private Sub CarregaConfigs()

        If Me.InvokeRequired Then
            ' ThreadStart serves only as a parameterless delegate, so the method can run itself
            ' again on the UI thread when called from a worker.
            Me.Invoke(New Threading.ThreadStart(AddressOf CarregaConfigs))
        Else
            Dim Config As stuConfig = objHENRY6x.StringParaConfiguracoes(stEQUIP.Config)

            ' Index 0 is "Offline" and index 1 is "Online", matching the order of cboMODO's data
            ' source. The index is set before the check boxes because changing it to 0 fires a
            ' handler that clears and disables chkHABILITAR_OFF.
            If Config.Online Then
                cboMODO.SelectedIndex = 1
                chkHABILITAR_OFF.Checked = Config.TrabalharOffline
                chkCONTROLAR_OFF.Checked = Config.ControlarAcessoOff
            Else
                cboMODO.SelectedIndex = 0
            End If

            ProcuraItem(cboLEITOR1, Config.Leitor1)
            ProcuraItem(cboLEITOR2, Config.Leitor2)
            ProcuraItem(cboTECLADO, Config.Teclado)
            ProcuraItem(cboRELE1, Config.Rele1)
            ProcuraItem(cboRELE2, Config.Rele2)

            ' A relay time is only stored for the Outros relay mode. For other modes, the cboRELE1
            ' and cboRELE2 handlers zero and disable the time field.
            If Config.Rele1 = EstadoRele.Outros Then
                nudTEMPOR1.Value = Config.TempoRele1
            End If

            If Config.Rele2 = EstadoRele.Outros Then
                nudTEMPOR2.Value = Config.TempoRele2
            End If

            ProcuraItem(cboLIBERACAO, Config.ControleAcesso)
            ProcuraItem(cboGRAVACAO, Config.GravacaoRegistros)
            ProcuraItem(cboREVISTA, Config.Revista)

            ' The percentage is applied only for Porcentagem, mirroring RetornaConfigs, which only
            ' writes it back in that case.
            If Config.Revista = TipoRevista.Porcentagem Then
                nudREVISTA.Value = Config.PercentualRevista
            End If

            Select Case Config.PadraoCodigoBarras
                Case TipoCodigoBarras.Automatico
                    optDIGITOS_AUTOMATICOS.Checked = True
                Case TipoCodigoBarras.PadraoHenry
                    optPADRAO_HENRY.Checked = True
                Case TipoCodigoBarras.Livre
                    optDIGITOS_MANUAL.Checked = True
                    ' Setting Text to a listed value changes the selection, and the cboDIGITOS
                    ' handler then rebuilds lstDIGITOS with that many positions before the
                    ' selection loop below runs. The default selection from EncheCombos has
                    ' already filled the list when the value is unchanged.
                    cboDIGITOS.Text = Config.QuantidadeDigitos.ToString()

                    ' DigitosSelecionados holds one character per digit position, with '1' meaning
                    ' selected; "10100000" selects positions 1 and 3 of 8. The string must not be
                    ' longer than the list, because SetSelected needs each index to exist.
                    For nr As Integer = 0 To Config.DigitosSelecionados.Length - 1
                        If Config.DigitosSelecionados(nr) = "1"c Then
                            lstDIGITOS.SetSelected(nr, True)
                        End If
                    Next
            End Select

            ' A password of 0 means none, which is the value RetornaConfigs writes when the box is
            ' unchecked or the text does not parse.
            If Config.SenhaEquipamento = 0 Then
                chkSENHA.Checked = False
            Else
                chkSENHA.Checked = True
                txtSENHA.Text = Config.SenhaEquipamento.ToString()
            End If

            chkMASTER.Checked = Config.HabilitarMaster
            chkSINALIZAR.Checked = Config.SinalizarMemoria
            ' Only turnstile equipment enables this box (see AbreConfiguracoes), so other devices
            ' keep it unchecked regardless of the stored flag.
            If chkINVERTIDA.Enabled Then chkINVERTIDA.Checked = Config.CatracaInvertida

            ProcuraItem(cboMENSPADRAO, Config.TipoMsgPadrao)

            If Config.TipoMsgPadrao = TipoMensagemPadrao.Personalizada Then
                txtPADRAOLINHA1.Text = Config.MsgPadrao.Substring(0, 16)
            End If

            If Config.TipoMsgPadrao <> TipoMensagemPadrao.Desativada Then
                If Config.MsgPadrao.Length > 16 Then
                    txtPADRAOLINHA2.Text = Config.MsgPadrao.Substring(16)
                End If
            End If

            ' The entry message uses the same two-line, 16-character layout as the standard
            ' message.
            ProcuraItem(cboMENSENTRADA, Config.TipoMsgEntrada)

            If Config.TipoMsgEntrada = TipoMensagemPadrao.Personalizada Then
                txtENTRADALINHA1.Text = Config.MsgEntrada.Substring(0, 16)
            End If

            If Config.TipoMsgEntrada <> TipoMensagemPadrao.Desativada Then
                If Config.MsgEntrada.Length > 16 Then
                    txtENTRADALINHA2.Text = Config.MsgEntrada.Substring(16)
                End If
            End If

            nudMENSENTRADA.Value = Config.TempoMsgEntrada

            ' The exit message uses the same layout again.
            ProcuraItem(cboMENSSAIDA, Config.TipoMsgSaida)

            If Config.TipoMsgSaida = TipoMensagemPadrao.Personalizada Then
                txtSAIDALINHA1.Text = Config.MsgSaida.Substring(0, 16)
            End If

            If Config.TipoMsgSaida <> TipoMensagemPadrao.Desativada Then
                If Config.MsgSaida.Length > 16 Then
                    txtSAIDALINHA2.Text = Config.MsgSaida.Substring(16)
                End If
            End If

            nudMENSSAIDA.Value = Config.TempoMsgSaida

            txtPORTA_TCP.Text = Config.PortaTCP.ToString()
            ' Keeps the barcode pattern and digit count as loaded, separate from the controls,
            ' which the user can change afterwards.
            ult_padrao_barras = Config.PadraoCodigoBarras
            ult_qtd_digitos = Config.QuantidadeDigitos

            ' Serial links show the pnlAVISO485 notice, and TCP/IP links show the port field. Any
            ' other link type shows neither.
            If stEQUIP.TipoComunicacao = Galnelia.Comum.TipoComunicacao.Serial Then
                pnlAVISO485.Visible = True
            ElseIf stEQUIP.TipoComunicacao = Galnelia.Comum.TipoComunicacao.TcpIP Then
                lblPORTA_TCP.Visible = True
                txtPORTA_TCP.Visible = True
            End If

            ' Cleared last because the assignments above fire change handlers that set the flag.
            ' Without this, a freshly loaded form would look edited.
            alterou_dados = False
        End If
    End Sub

    ''' <summary>
    ''' Builds a stuConfig from the current control values, as the inverse of CarregaConfigs.
    ''' </summary>
    Private Function RetornaConfigs() As stuConfig

        Dim Config As New stuConfig

        If cboMODO.SelectedIndex = 0 Then
            Config.Online = False
        Else
            Config.Online = True
        End If

        Config.TrabalharOffline = chkHABILITAR_OFF.Checked
        Config.ControlarAcessoOff = chkCONTROLAR_OFF.Checked
        ' DirectCast unboxes SelectedValue, which depends on the "id" columns being typed as these
        ' enums in EncheCombos and on a row being selected.
        Config.Leitor1 = DirectCast(cboLEITOR1.SelectedValue, EstadoLeitor)
        Config.Leitor2 = DirectCast(cboLEITOR2.SelectedValue, EstadoLeitor)
        Config.Teclado = DirectCast(cboTECLADO.SelectedValue, EstadoTeclado)
        Config.Rele1 = DirectCast(cboRELE1.SelectedValue, EstadoRele)
        Config.Rele2 = DirectCast(cboRELE2.SelectedValue, EstadoRele)
        ' Relay times are read unconditionally. The relay handlers keep the value at 0 unless the
        ' mode is Outros.
        Config.TempoRele1 = nudTEMPOR1.Value
        Config.TempoRele2 = nudTEMPOR2.Value
        Config.ControleAcesso = DirectCast(cboLIBERACAO.SelectedValue, TipoControle)
        Config.GravacaoRegistros = DirectCast(cboGRAVACAO.SelectedValue, ControleRegistros)
        Config.Revista = DirectCast(cboREVISTA.SelectedValue, TipoRevista)

        If Config.Revista = TipoRevista.Porcentagem Then
            Config.PercentualRevista = nudREVISTA.Value
        End If

        If optDIGITOS_AUTOMATICOS.Checked Then
            Config.PadraoCodigoBarras = TipoCodigoBarras.Automatico
        ElseIf optPADRAO_HENRY.Checked Then
            Config.PadraoCodigoBarras = TipoCodigoBarras.PadraoHenry
        Else
            Config.PadraoCodigoBarras = TipoCodigoBarras.Livre
            Config.QuantidadeDigitos = cboDIGITOS.Text
            ' Builds the flags from scratch with one character per list item. With 8 items and
            ' positions 1 and 3 selected, the result is "10100000".
            Config.DigitosSelecionados = String.Empty

            For nr As Integer = 0 To lstDIGITOS.Items.Count - 1
                If lstDIGITOS.GetSelected(nr) Then
                    Config.DigitosSelecionados &= "1"
                Else
                    Config.DigitosSelecionados &= "0"
                End If
            Next
        End If

        If chkSENHA.Checked Then
            ' When the text does not parse as a UInt16 (for example "70000" or an empty box),
            ' TryParse sets the password to 0, which CarregaConfigs later reads as "no password".
            UInt16.TryParse(txtSENHA.Text, Config.SenhaEquipamento)
        Else
            Config.SenhaEquipamento = 0S
        End If

        Config.HabilitarMaster = chkMASTER.Checked
        Config.SinalizarMemoria = chkSINALIZAR.Checked
        Config.CatracaInvertida = chkINVERTIDA.Checked

        Config.TipoMsgPadrao = DirectCast(cboMENSPADRAO.SelectedValue, TipoMensagemPadrao)
        Config.MsgPadrao = txtPADRAOLINHA1.Text.PadRight(16) & txtPADRAOLINHA2.Text.PadRight(16)

        Config.TipoMsgEntrada = DirectCast(cboMENSENTRADA.SelectedValue, TipoMensagemPadrao)
        Config.MsgEntrada = txtENTRADALINHA1.Text.PadRight(16) & txtENTRADALINHA2.Text.PadRight(16)

        Config.TempoMsgEntrada = nudMENSENTRADA.Value

        Config.TipoMsgSaida = DirectCast(cboMENSSAIDA.SelectedValue, TipoMensagemPadrao)
        Config.MsgSaida = txtSAIDALINHA1.Text.PadRight(16) & txtSAIDALINHA2.Text.PadRight(16)

        Config.TempoMsgSaida = nudMENSSAIDA.Value

        ' A non-numeric port leaves PortaTCP at 0.
        Integer.TryParse(txtPORTA_TCP.Text, Config.PortaTCP)

        Return Config
    End Function

    ''' <summary>
    ''' Looks up the equipment by ID into stEQUIP, then enables chkINVERTIDA only for turnstiles.
    ''' CarregaConfigs only applies CatracaInvertida when that box is enabled.
    ''' </summary>
    Public Sub AbreConfiguracoes(ByVal EquipamentoID As Integer)

        Dim clsEQUIP As New Galnelia.Comum.Equipamentos(DLLSessao)
        clsEQUIP.LocalizarEquipamento(EquipamentoID, stEQUIP)

        If stEQUIP.Catraca Then
            chkINVERTIDA.Enabled = True
        Else
            chkINVERTIDA.Enabled = False
        End If
    End Sub

    Private Sub frmH6XCONFIG_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing goes ahead when no communication thread exists or it has finished. Otherwise the
        ' close is cancelled so the thread is not left working against a disposed form.
        If thrCOMU Is Nothing OrElse thrCOMU.IsAlive = False Then
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub frmH6XCONFIG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters: the combos must hold their items and defaults before CarregaConfigs
        ' selects the stored values.
        AjustaTela()
        EncheCombos()
        CarregaConfigs()
    End Sub

    Private Sub AjustaTela()

        ' Translates the screen's texts, places pnlREGISTROSOFF at a fixed point and centres the
        ' processing and copy panels on the form.
        DLLSessao.TraduzTela(Me, Nothing, False, False)

        pnlREGISTROSOFF.Location = New Drawing.Point(47, 60)

        CentralizaObjeto(pnlPROCESSANDO, Me)
        CentralizaObjeto(pnlCOPIAR_ABRIR, Me)
    End Sub

    Private Sub EncheCombos()

        Dim clsCON As New Galnelia.Comum.Consultas(DLLSessao)
        Dim tabEQUIP As DataTable

        ' Lists the other equipment of tipo 0 or 1 with versao_epron 6, excluding the one being
        ' edited, as "codigo - descricao".
        tabEQUIP = clsCON.RetornaTabela("select id, codigo + ' - ' + descricao as descricao from equipamentos where tipo in (0, 1) and versao_epron = 6 and id <> " & stEQUIP.ID.ToString & " order by codigo", 0, False)

        cboEQUIPAMENTO.DisplayMember = "descricao"
        cboEQUIPAMENTO.ValueMember = "id"
        ' Each combo receives its own Copy of the table. Combos bound to one shared table would
        ' share a binding position and change selection together, as the reader, relay and message
        ' pairs below would.
        cboEQUIPAMENTO.DataSource = tabEQUIP.Copy
        tabEQUIP.Dispose()

        cboMODO.DataSource = New String() {"Offline", "Online"}
        cboMODO.SelectedIndex = 0

        tabEQUIP = New DataTable
        tabEQUIP.Columns.Add("id", GetType(EstadoLeitor))
        tabEQUIP.Columns.Add("descricao", GetType(String))

        tabEQUIP.Rows.Add(EstadoLeitor.Desativado, DLLSessao.TraduzPalavra("Desativado", False, False))
        tabEQUIP.Rows.Add(EstadoLeitor.EntradaSaida, DLLSessao.TraduzPalavra("Entrada", False, False) & "/" & DLLSessao.TraduzPalavra("Saída", False, False))
        tabEQUIP.Rows.Add(EstadoLeitor.SaidaEntrada, DLLSessao.TraduzPalavra("Saída", False, False) & "/" & DLLSessao.TraduzPalavra("Entrada", False, False))
        tabEQUIP.Rows.Add(EstadoLeitor.Entrada, DLLSessao.TraduzPalavra("Entrada", False, False))
        tabEQUIP.Rows.Add(EstadoLeitor.Saida, DLLSessao.TraduzPalavra("Saída", False, False))
        tabEQUIP.Rows.Add(EstadoLeitor.Automatico, DLLSessao.TraduzPalavra("Automático", False, False))

        cboLEITOR1.DisplayMember = "descricao"
        cboLEITOR1.ValueMember = "id"
        cboLEITOR1.DataSource = tabEQUIP.Copy
        ' Defaults: reader 1 is Entrada/Saída and reader 2 is off. CarregaConfigs replaces them
        ' when it loads the stored values.
        cboLEITOR1.SelectedIndex = 1

        cboLEITOR2.DisplayMember = "descricao"
        cboLEITOR2.ValueMember = "id"
        cboLEITOR2.DataSource = tabEQUIP.Copy
        cboLEITOR2.SelectedIndex = 0
        tabEQUIP.Dispose()

        tabEQUIP = New DataTable
        tabEQUIP.Columns.Add("id", GetType(EstadoTeclado))
        tabEQUIP.Columns.Add("descricao", GetType(String))

        tabEQUIP.Rows.Add(EstadoTeclado.Desativado, DLLSessao.TraduzPalavra("Desativado", False, False))
        tabEQUIP.Rows.Add(EstadoTeclado.PerguntaES, DLLSessao.TraduzPalavra("Pergunta E/S", False, False))
        tabEQUIP.Rows.Add(EstadoTeclado.Leitor1, DLLSessao.TraduzPalavra("Leitor 1", False, False))
        tabEQUIP.Rows.Add(EstadoTeclado.Leitor2, DLLSessao.TraduzPalavra("Leitor 2", False, False))

        cboTECLADO.DisplayMember = "descricao"
        cboTECLADO.ValueMember = "id"
        cboTECLADO.DataSource = tabEQUIP.Copy
        cboTECLADO.SelectedIndex = 1
        tabEQUIP.Dispose()

        tabEQUIP = New DataTable
        tabEQUIP.Columns.Add("id", GetType(EstadoRele))
        tabEQUIP.Columns.Add("descricao", GetType(String))

        tabEQUIP.Rows.Add(EstadoRele.Desativado, DLLSessao.TraduzPalavra("Desativado", False, False))
        tabEQUIP.Rows.Add(EstadoRele.Sirene, DLLSessao.TraduzPalavra("Sirene", False, False))
        tabEQUIP.Rows.Add(EstadoRele.PortaEletrica, DLLSessao.TraduzPalavra("Porta Elétrica", False, False))
        tabEQUIP.Rows.Add(EstadoRele.Outros, DLLSessao.TraduzPalavra("Outros", False, False))

        cboRELE1.DisplayMember = "descricao"
        cboRELE1.ValueMember = "id"
        cboRELE1.DataSource = tabEQUIP.Copy
        cboRELE1.SelectedIndex = 0

        cboRELE2.DisplayMember = "descricao"
        cboRELE2.ValueMember = "id"
        cboRELE2.DataSource = tabEQUIP.Copy
        cboRELE2.SelectedIndex = 0
        tabEQUIP.Dispose()

        tabEQUIP = New DataTable
        tabEQUIP.Columns.Add("id", GetType(TipoControle))
        tabEQUIP.Columns.Add("descricao", GetType(String))

        tabEQUIP.Rows.Add(TipoControle.LivreParaTodos, DLLSessao.TraduzPalavra("Livre para todos", False, False))
        tabEQUIP.Rows.Add(TipoControle.BloquearNaoCadastrados, DLLSessao.TraduzPalavra("Bloquear não cadastrados", False, False))
        tabEQUIP.Rows.Add(TipoControle.LivreParaNaoCadastrados, DLLSessao.TraduzPalavra("Liberar não cadastrados", False, False))

        cboLIBERACAO.DisplayMember = "descricao"
        cboLIBERACAO.ValueMember = "id"
        cboLIBERACAO.DataSource = tabEQUIP.Copy
        cboLIBERACAO.SelectedIndex = 0
        tabEQUIP.Dispose()

        tabEQUIP = New DataTable
        tabEQUIP.Columns.Add("id", GetType(ControleRegistros))
        tabEQUIP.Columns.Add("descricao", GetType(String))

        tabEQUIP.Rows.Add(ControleRegistros.GravarTodos, DLLSessao.TraduzPalavra("Gravar todos", False, False))
        tabEQUIP.Rows.Add(ControleRegistros.GravarBloqueados, DLLSessao.TraduzPalavra("Gravar somente bloqueados", False, False))
        tabEQUIP.Rows.Add(ControleRegistros.GravarLiberados, DLLSessao.TraduzPalavra("Gravar somente liberados", False, False))
        tabEQUIP.Rows.Add(ControleRegistros.NaoGravarRegistros, DLLSessao.TraduzPalavra("Não gravar registros", False, False))

        cboGRAVACAO.DisplayMember = "descricao"
        cboGRAVACAO.ValueMember = "id"
        cboGRAVACAO.DataSource = tabEQUIP.Copy
        cboGRAVACAO.SelectedIndex = 0
        tabEQUIP.Dispose()

        tabEQUIP = New DataTable
        tabEQUIP.Columns.Add("id", GetType(TipoRevista))
        tabEQUIP.Columns.Add("descricao", GetType(String))

        tabEQUIP.Rows.Add(TipoRevista.Desativado, DLLSessao.TraduzPalavra("Desativada", False, False))
        tabEQUIP.Rows.Add(TipoRevista.Porcentagem, DLLSessao.TraduzPalavra("Por Percentual", False, False))
        tabEQUIP.Rows.Add(TipoRevista.Aleatoria, DLLSessao.TraduzPalavra("Aleatória", False, False))

        cboREVISTA.DisplayMember = "descricao"
        cboREVISTA.ValueMember = "id"
        cboREVISTA.DataSource = tabEQUIP.Copy
        cboREVISTA.SelectedIndex = 0
        tabEQUIP.Dispose()

        cboDIGITOS.Items.Clear()

        ' Offers 3 to 20 digits, which is 18 items, so index 5 is "8".
        For nr As Integer = 3 To 20
            cboDIGITOS.Items.Add(nr.ToString())
        Next

        cboDIGITOS.SelectedIndex = 5

        tabEQUIP = New DataTable
        tabEQUIP.Columns.Add("id", GetType(TipoMensagemPadrao))
        tabEQUIP.Columns.Add("descricao", GetType(String))

        tabEQUIP.Rows.Add(TipoMensagemPadrao.Desativada, DLLSessao.TraduzPalavra("Desativada", False, False))
        tabEQUIP.Rows.Add(TipoMensagemPadrao.DataHora, DLLSessao.TraduzPalavra("Data e Hora", False, False))
        tabEQUIP.Rows.Add(TipoMensagemPadrao.Personalizada, DLLSessao.TraduzPalavra("Personalizada", False, False))

        cboMENSPADRAO.DisplayMember = "descricao"
        cboMENSPADRAO.ValueMember = "id"
        cboMENSPADRAO.DataSource = tabEQUIP.Copy
        cboMENSPADRAO.SelectedIndex = 1

        ' Matrícula is inserted at position 2 only after cboMENSPADRAO took its copy, so only the
        ' entry and exit lists offer it. In those lists index 2 is Matrícula, while in the
        ' standard list index 1 is Data e Hora.
        Dim dtwDATA As DataRow = tabEQUIP.NewRow
        dtwDATA.ItemArray = New Object() {TipoMensagemPadrao.Matricula, DLLSessao.TraduzPalavra("Matrícula", False, False)}
        tabEQUIP.Rows.InsertAt(dtwDATA, 2)

        cboMENSENTRADA.DisplayMember = "descricao"
        cboMENSENTRADA.ValueMember = "id"
        cboMENSENTRADA.DataSource = tabEQUIP.Copy
        cboMENSENTRADA.SelectedIndex = 2

        cboMENSSAIDA.DisplayMember = "descricao"
        cboMENSSAIDA.ValueMember = "id"
        cboMENSSAIDA.DataSource = tabEQUIP.Copy
        cboMENSSAIDA.SelectedIndex = 2

        tabEQUIP.Dispose()
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Offline mode cannot enable offline operation. Unchecking chkHABILITAR_OFF also fires its
    ''' handler, which then clears and disables chkCONTROLAR_OFF.
    ''' </summary>
    Private Sub cboMODO_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMODO.SelectedIndexChanged
        alterou_dados = True

        If cboMODO.SelectedIndex = 0 Then
            chkHABILITAR_OFF.Checked = False
            chkHABILITAR_OFF.Enabled = False
        Else
            chkHABILITAR_OFF.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Offline access control depends on offline operation being enabled, so it is cleared and
    ''' locked whenever that box is unchecked.
    ''' </summary>
    Private Sub chkHABILITAR_OFF_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHABILITAR_OFF.CheckedChanged
        alterou_dados = True

        If chkHABILITAR_OFF.Checked Then
            chkCONTROLAR_OFF.Enabled = True
        Else
            chkCONTROLAR_OFF.Checked = False
            chkCONTROLAR_OFF.Enabled = False
        End If
    End Sub

    Private Sub cboRELE1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRELE1.SelectedIndexChanged
        alterou_dados = True

        If DirectCast(cboRELE1.SelectedValue, EstadoRele) = EstadoRele.Outros Then
            nudTEMPOR1.Enabled = True
        Else
            nudTEMPOR1.Value = 0
            nudTEMPOR1.Enabled = False
        End If
    End Sub

    Private Sub cboRELE2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRELE2.SelectedIndexChanged
        alterou_dados = True

        If DirectCast(cboRELE2.SelectedValue, EstadoRele) = EstadoRele.Outros Then
            nudTEMPOR2.Enabled = True
        Else
            nudTEMPOR2.Value = 0
            nudTEMPOR2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The percentage field is only shown for Porcentagem. Its value stays as it was, but
    ''' RetornaConfigs ignores it for the other modes.
    ''' </summary>
    Private Sub cboREVISTA_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboREVISTA.SelectedIndexChanged
        alterou_dados = True

        If DirectCast(cboREVISTA.SelectedValue, TipoRevista) = TipoRevista.Porcentagem Then
            lblREVISTA.Visible = True
            nudREVISTA.Visible = True
        Else
            lblREVISTA.Visible = False
            nudREVISTA.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the digit positions whenever the count changes, so any earlier selection in
    ''' lstDIGITOS is lost.
    ''' </summary>
    Private Sub cboDIGITOS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDIGITOS.SelectedIndexChanged
        Dim Qtd_digitos As Integer

        alterou_dados = True

        lstDIGITOS.Items.Clear()

        ' The combo text is converted implicitly to Integer. "8" yields positions 1 to 8.
        Qtd_digitos = cboDIGITOS.Text
        For nr As Integer = 1 To Qtd_digitos
            lstDIGITOS.Items.Add(nr.ToString())
        Next
    End Sub

End Class
