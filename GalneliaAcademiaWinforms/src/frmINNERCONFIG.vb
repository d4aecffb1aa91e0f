Imports System.Threading
Imports Galnelia.Comum
Imports Galnelia.Comum.Inner

''' <summary>
''' Settings of a Topdata Inner (Inner.ConfigInner), kept in the equipment record and sent to the
''' device; the Inner's settings are not read back from it.
''' </summary>
Public Class frmINNERCONFIG

    ''' <summary>
    ''' AbreConfiguracoes must run before the form is shown, because it fills stEQUIP. Load first
    ''' has EncheCombos bind every combo to a table of byte values and translated captions, then
    ''' decodes stEQUIP.Config with RetornaConfig and copies it into the controls. SalvaDados
    ''' rebuilds a ConfigInner from the controls with RetornaEstrutura, serializes it with
    ''' RetornaStringConfig into stEQUIP.Config and writes it with Equipamentos.SalvaConfig. Enviar
    ''' saves first, then sends the settings and the messages on a worker thread while the UI thread
    ''' pumps messages; enviando keeps the form open until the thread ends.
    ''' </summary>
    Private objINNER As New Inner(DLLSessao)
    ''' <summary>
    ''' Filled by AbreConfiguracoes. SalvaDados replaces its Config with the new serialized string,
    ''' and the send calls receive the whole structure.
    ''' </summary>
    Private stEQUIP As Equipamentos.stuEQUIPAMENTO
    ''' <summary>
    ''' Set by Campo_Alterado on any edit and cleared after loading and after a successful save;
    ''' only btnCONCLUIR_Click reads it.
    ''' </summary>
    Private alterou_dados As Boolean
    ''' <summary>
    ''' True only while btnENVIAR_Click waits for its worker thread; FormClosing reads it.
    ''' </summary>
    Private enviando As Boolean

    ''' <summary>
    ''' Reads the device record; called by the equipment form before ShowDialog.
    ''' </summary>
    Public Sub AbreConfiguracoes(ByVal EquipamentoID As Integer)
        Dim objEQUIP As New Equipamentos(DLLSessao)
        objEQUIP.LocalizarEquipamento(EquipamentoID, stEQUIP)
        ' A missing Config becomes an empty string before Load passes it to RetornaConfig.
        If stEQUIP.Config Is Nothing Then stEQUIP.Config = ""
    End Sub

    Private Sub frmINNERCONFIG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DLLSessao.TraduzTela(Me, Nothing)
        EncheCombos()
        CarregaDados(objINNER.RetornaConfig(stEQUIP.Config))
        ' Filling the controls fires Campo_Alterado, so the flag is reset here; otherwise an
        ' unedited form would offer to send on Concluir.
        alterou_dados = False
    End Sub

    Private Sub frmINNERCONFIG_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The wait loop in btnENVIAR_Click keeps processing messages, so without this a close
        ' request would be handled while the worker thread is still using stEQUIP and objINNER.
        If enviando Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Expects an even number of items, each value followed by its caption; with an odd count
    ''' itens(i + 1) is out of range. Every value goes through CByte, so it must lie in 0 to 255.
    ''' The id column is Byte, so SelectedValue matches the CByte values used in CarregaDados and
    ''' ValorCombo.
    ''' </summary>
    Private Function Tabela(ByVal ParamArray itens As Object()) As DataTable
        ' Pairs of (value, caption).
        Dim dt As New DataTable
        dt.Columns.Add("id", GetType(Byte))
        dt.Columns.Add("descricao", GetType(String))
        For i As Integer = 0 To itens.Length - 1 Step 2
            dt.Rows.Add(CByte(itens(i)), DLLSessao.TraduzPalavra(CStr(itens(i + 1)), False, False))
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Binding the table selects its first row and raises SelectedIndexChanged, which marks
    ''' alterou_dados until Load resets it.
    ''' </summary>
    Private Sub Liga(ByVal combo As ComboBox, ByVal dt As DataTable)
        combo.DisplayMember = "descricao"
        combo.ValueMember = "id"
        combo.DataSource = dt
    End Sub

    Private Sub EncheCombos()
        Liga(cboMODO, Tabela(ModoComunicacao.Offline, "Offline", ModoComunicacao.Online, "Online"))
        Liga(cboTIPO_LEITOR, Tabela(TipoLeitor.CodigoDeBarras, "Código de barras", TipoLeitor.Magnetico, "Magnético",
                                    TipoLeitor.AbaTrack2, "Abatrack 2", TipoLeitor.Wiegand, "Wiegand", TipoLeitor.SmartCard, "Smart card"))

        Dim leitores As DataTable = Tabela(ConfigLeitor.Desativado, "Desativado", ConfigLeitor.Entrada, "Entrada", ConfigLeitor.Saida, "Saída",
                                           ConfigLeitor.EntradaESaida, "Entrada e saída", ConfigLeitor.EntradaESaidaInvertidas, "Entrada e saída invertidas")
        ' Each combo gets its own copy, because combos bound to the same table share one currency
        ' manager and a choice in one would move the other. The relay combos below do the same.
        Liga(cboLEITOR1, leitores.Copy)
        Liga(cboLEITOR2, leitores.Copy)
        Liga(cboBIOMETRICO, Tabela(TipoModuloBiometrico.PerguntaES, "Pergunta E/S", TipoModuloBiometrico.Entrada, "Entrada", TipoModuloBiometrico.Saida, "Saída"))

        Liga(cboACESSO, Tabela(TipoAcesso.Livre, "Livre", TipoAcesso.ControlaTodos, "Controlar todos", TipoAcesso.ControlarCadastrados, "Controlar cadastrados"))

        ' Options shared by both registration combos: Manual, then functions 1 to 9 as raw byte
        ' values with captions such as "Função 3", then Entrada, Saída and the Libera ambos
        ' option.
        Dim registros As New List(Of Object) From {TipoRegistroDefault.Manual, "Manual"}
        For f As Integer = 1 To 9
            registros.Add(CByte(f)) : registros.Add(DLLSessao.TraduzPalavra("Função", False, False) & " " & f)
        Next
        registros.AddRange({TipoRegistroDefault.Entrada, "Entrada", TipoRegistroDefault.Saida, "Saída",
                            TipoRegistroDefault.LiberaAmbosRegistraConformeGiro, "Libera ambos, registra conforme giro"})
        ' Each call to Tabela builds a new table, so these two combos are not linked to each
        ' other.
        Liga(cboREG_PROXIMIDADE, Tabela(registros.ToArray))
        Liga(cboREG_BIOMETRIA, Tabela(registros.ToArray))

        Liga(cboREG_NEGADOS, Tabela(TipoRegistroNegado.NaoRegistrar, "Não registrar", TipoRegistroNegado.AcessoNegado, "Acesso negado",
                                    TipoRegistroNegado.DigitalInvalida, "Digital inválida", TipoRegistroNegado.AcessoNegadoEDigitalInvalida, "Acesso negado e digital inválida"))

        Dim reles As DataTable = Tabela(TipoRele.Desativado, "Desativado", TipoRele.EntradaOuSaida, "Entrada ou saída", TipoRele.Entrada, "Entrada",
                                        TipoRele.Saida, "Saída", TipoRele.Sirene, "Sirene", TipoRele.Revista, "Revista",
                                        TipoRele.SaidaLiberada, "Saída liberada", TipoRele.EntradaLiberada, "Entrada liberada",
                                        TipoRele.LiberadaAmbos, "Liberada ambos", TipoRele.LiberadaAmbosRegistraConformeGiro, "Liberada ambos, registra conforme giro")
        Liga(cboRELE1, reles.Copy)
        Liga(cboRELE2, reles.Copy)
    End Sub

    Private Sub Valor(ByVal nud As NumericUpDown, ByVal v As Decimal)
        ' Clamps into the control's range, since a NumericUpDown throws when Value is set outside
        ' Minimum to Maximum; a stored 150 on a control with Maximum 99 shows 99.
        nud.Value = Math.Min(nud.Maximum, Math.Max(nud.Minimum, v))
    End Sub

    Private Sub CarregaDados(ByVal c As ConfigInner)
        ' Each enum is converted to Byte to match the Byte id column built by Tabela.
        cboMODO.SelectedValue = CByte(c.ModoDeComunicao)
        chkONOFF.Checked = c.OnOff
        cboTIPO_LEITOR.SelectedValue = CByte(c.TipoDeLeitor)
        cboLEITOR1.SelectedValue = CByte(c.Leitor1)
        cboLEITOR2.SelectedValue = CByte(c.Leitor2)
        cboBIOMETRICO.SelectedValue = CByte(c.ModuloBimetrico)
        chkTECLADO.Checked = c.HabilitarTeclado
        chkDIGITAIS.Checked = c.HabilitarDigitais
        chkDOIS_WIEGAND.Checked = c.HabilitarDoisWiegand
        chkMSG_LEITOR2.Checked = c.ExibirMsgLeitor2
        chkINVERTIDA.Checked = c.CatracaInvertida
        chkOCULTAR.Checked = c.OcultarDigitos
        chkPASSAGEM_FORCADA.Checked = c.AvisarPassagemForcada
        chkMEMORIA_CHEIA.Checked = c.AvisarMemoriaCheia

        cboACESSO.SelectedValue = CByte(c.Acesso)
        cboREG_PROXIMIDADE.SelectedValue = CByte(c.TipoRegistroProximidade)
        cboREG_BIOMETRIA.SelectedValue = CByte(c.TipoRegistroBiometria)
        cboREG_NEGADOS.SelectedValue = CByte(c.RegistrarNegados)
        Valor(nudDIGITOS, c.QuantidadeDigitos)
        chkPADRAO_TOPDATA.Checked = c.PadraoTopdata
        ' Shown as plain text; RetornaEstrutura parses it back with Val.
        txtEMPRESA.Text = c.CodigoEmpresa.ToString
        txtMASTER.Text = c.Master
        chkMASTER_LIBERA.Checked = c.MasterLibera
        Valor(nudREVISTA, c.PorcentagemRevista)
        cboRELE1.SelectedValue = CByte(c.Rele1.Acionar)
        Valor(nudTEMPO_RELE1, c.Rele1.Tempo)
        cboRELE2.SelectedValue = CByte(c.Rele2.Acionar)
        Valor(nudTEMPO_RELE2, c.Rele2.Tempo)
        chkRELES_ON.Checked = c.AcionarRelesEmOn
        chkNAO_ACIONAR_FUNCAO.Checked = c.NaoAcionarSeFuncao

        chkPADRAO_DATA.Checked = c.MensagemPadraoOffline.MostrarData
        txtPADRAO_L1.Text = c.MensagemPadraoOffline.MensagemLinha1
        txtPADRAO_L2.Text = c.MensagemPadraoOffline.MensagemLinha2
        chkENTRADA_DATA.Checked = c.MensagemEntradaOffline.MostrarData
        txtENTRADA_L1.Text = c.MensagemEntradaOffline.MensagemLinha1
        txtENTRADA_L2.Text = c.MensagemEntradaOffline.MensagemLinha2
        chkSAIDA_DATA.Checked = c.MensagemSaidaOffline.MostrarData
        txtSAIDA_L1.Text = c.MensagemSaidaOffline.MensagemLinha1
        txtSAIDA_L2.Text = c.MensagemSaidaOffline.MensagemLinha2
    End Sub

    Private Function ValorCombo(ByVal combo As ComboBox) As Byte
        ' No selection reads as 0, which the caller casts to its enum unchanged.
        If combo.SelectedValue Is Nothing Then Return 0
        Return CByte(combo.SelectedValue)
    End Function

    Private Function RetornaEstrutura() As ConfigInner
        ' Starts from the stored settings instead of a new structure, so any member of ConfigInner
        ' not assigned below keeps the value decoded from stEQUIP.Config.
        Dim c As ConfigInner = objINNER.RetornaConfig(stEQUIP.Config)

        c.ModoDeComunicao = CType(ValorCombo(cboMODO), ModoComunicacao)
        c.OnOff = chkONOFF.Checked
        c.TipoDeLeitor = CType(ValorCombo(cboTIPO_LEITOR), TipoLeitor)
        c.Leitor1 = CType(ValorCombo(cboLEITOR1), ConfigLeitor)
        c.Leitor2 = CType(ValorCombo(cboLEITOR2), ConfigLeitor)
        c.ModuloBimetrico = CType(ValorCombo(cboBIOMETRICO), TipoModuloBiometrico)
        c.HabilitarTeclado = chkTECLADO.Checked
        c.HabilitarDigitais = chkDIGITAIS.Checked
        c.HabilitarDoisWiegand = chkDOIS_WIEGAND.Checked
        c.ExibirMsgLeitor2 = chkMSG_LEITOR2.Checked
        c.CatracaInvertida = chkINVERTIDA.Checked
        c.OcultarDigitos = chkOCULTAR.Checked
        c.AvisarPassagemForcada = chkPASSAGEM_FORCADA.Checked
        c.AvisarMemoriaCheia = chkMEMORIA_CHEIA.Checked

        c.Acesso = CType(ValorCombo(cboACESSO), TipoAcesso)
        c.TipoRegistroProximidade = CType(ValorCombo(cboREG_PROXIMIDADE), TipoRegistroDefault)
        c.TipoRegistroBiometria = CType(ValorCombo(cboREG_BIOMETRIA), TipoRegistroDefault)
        c.RegistrarNegados = CType(ValorCombo(cboREG_NEGADOS), TipoRegistroNegado)
        ' CByte throws an OverflowException if the control allows values above 255; the same holds
        ' for the other NumericUpDown conversions below.
        c.QuantidadeDigitos = CByte(nudDIGITOS.Value)
        c.PadraoTopdata = chkPADRAO_TOPDATA.Checked
        ' Val reads the leading digits and ignores the rest, so "12ab" gives 12 and an empty box
        ' gives 0; a number beyond the Integer range makes CInt throw.
        c.CodigoEmpresa = CInt(Val(txtEMPRESA.Text))
        c.Master = txtMASTER.Text
        c.MasterLibera = chkMASTER_LIBERA.Checked
        c.PorcentagemRevista = CByte(nudREVISTA.Value)
        ' Each relay and message group is replaced by a new structure built only from the
        ' controls.
        c.Rele1 = New ConfigRele With {.Acionar = CType(ValorCombo(cboRELE1), TipoRele), .Tempo = CByte(nudTEMPO_RELE1.Value)}
        c.Rele2 = New ConfigRele With {.Acionar = CType(ValorCombo(cboRELE2), TipoRele), .Tempo = CByte(nudTEMPO_RELE2.Value)}
        c.AcionarRelesEmOn = chkRELES_ON.Checked
        c.NaoAcionarSeFuncao = chkNAO_ACIONAR_FUNCAO.Checked

        c.MensagemPadraoOffline = New ConfigMensagem With {.MostrarData = chkPADRAO_DATA.Checked, .MensagemLinha1 = txtPADRAO_L1.Text, .MensagemLinha2 = txtPADRAO_L2.Text}
        c.MensagemEntradaOffline = New ConfigMensagem With {.MostrarData = chkENTRADA_DATA.Checked, .MensagemLinha1 = txtENTRADA_L1.Text, .MensagemLinha2 = txtENTRADA_L2.Text}
        c.MensagemSaidaOffline = New ConfigMensagem With {.MostrarData = chkSAIDA_DATA.Checked, .MensagemLinha1 = txtSAIDA_L1.Text, .MensagemLinha2 = txtSAIDA_L2.Text}
        Return c
    End Function

    Private Function SalvaDados() As Boolean
        ' The serialized string goes into stEQUIP before the database write because the send
        ' methods receive stEQUIP.
        stEQUIP.Config = objINNER.RetornaStringConfig(RetornaEstrutura())
        If Not New Equipamentos(DLLSessao).SalvaConfig(stEQUIP.ID, stEQUIP.Config) Then
            MsgBox(DLLSessao.TraduzPalavra("Não foi possível salvar as configurações do equipamento no sistema", False, False), MsgBoxStyle.Information)
            Return False
        End If
        ' Cleared only on success, so after a failed save Concluir still offers to send.
        alterou_dados = False
        Return True
    End Function

    Private Sub btnENVIAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnENVIAR.Click
        ' Nothing is sent unless it was stored first; a failed save leaves the buttons enabled and
        ' sends nothing.
        If Not SalvaDados() Then Exit Sub

        enviando = True
        btnENVIAR.Enabled = False
        btnCONCLUIR.Enabled = False
        Cursor = Cursors.WaitCursor

        ' Declared outside the lambda so the worker thread can fill it and the UI thread can read
        ' it once the thread has ended.
        Dim resposta As stuRESPOSTA_OFFLINE = Nothing
        Dim th As New Thread(Sub()
                                 Try
                                     resposta = objINNER.EnviaConfiguracoes(stEQUIP)
                                     ' EnviaMensagens runs only when EnviaConfiguracoes reported
                                     ' no communication error, and its answer replaces the first
                                     ' one.
                                     If Not resposta.ErroComunicacao Then resposta = objINNER.EnviaMensagens(stEQUIP)
                                 Catch ex As Exception
                                     ' Inner reports a missing or old EasyInner.dll by throwing.
                                     resposta.ErroComunicacao = True
                                     resposta.MensagemErro = ex.Message
                                 End Try
                             End Sub)
        th.Start()
        ' Polls instead of joining so the window keeps painting, and the 50 ms sleep keeps the
        ' loop from spinning. Enviar and Concluir are disabled and FormClosing is blocked, so the
        ' pumped messages can neither start a second send nor close the form.
        While th.IsAlive
            Application.DoEvents()
            Thread.Sleep(50)
        End While

        Cursor = Cursors.Default
        btnENVIAR.Enabled = True
        btnCONCLUIR.Enabled = True
        enviando = False

        If resposta.ErroComunicacao Then
            MsgBox(resposta.MensagemErro, MsgBoxStyle.Critical)
        Else
            MsgBox(DLLSessao.TraduzPalavra("Configurações enviadas com êxito", False, False), MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        ' Yes sends through btnENVIAR_Click, which saves first. With no changes or a No answer the
        ' settings are still saved, and a failed save on that path keeps the form open.
        If alterou_dados AndAlso MsgBox(DLLSessao.TraduzPalavra("Algumas configurações foram alteradas, deseja envia-las para o equipamento agora?", False, False), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            btnENVIAR_Click(sender, e)
        ElseIf Not SalvaDados() Then
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        ' Closes without saving; the stored settings change only through SalvaDados.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Marks the form as edited for every editable control, including the changes made while Load
    ''' fills them.
    ''' </summary>
    Private Sub Campo_Alterado(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMODO.SelectedIndexChanged,
        chkONOFF.CheckedChanged, cboTIPO_LEITOR.SelectedIndexChanged, cboLEITOR1.SelectedIndexChanged, cboLEITOR2.SelectedIndexChanged,
        cboBIOMETRICO.SelectedIndexChanged, chkTECLADO.CheckedChanged, chkDIGITAIS.CheckedChanged, chkDOIS_WIEGAND.CheckedChanged,
        chkMSG_LEITOR2.CheckedChanged, chkINVERTIDA.CheckedChanged, chkOCULTAR.CheckedChanged, chkPASSAGEM_FORCADA.CheckedChanged,
        chkMEMORIA_CHEIA.CheckedChanged, cboACESSO.SelectedIndexChanged, cboREG_PROXIMIDADE.SelectedIndexChanged,
        cboREG_BIOMETRIA.SelectedIndexChanged, cboREG_NEGADOS.SelectedIndexChanged, nudDIGITOS.ValueChanged,
        chkPADRAO_TOPDATA.CheckedChanged, txtEMPRESA.TextChanged, txtMASTER.TextChanged, chkMASTER_LIBERA.CheckedChanged,
        nudREVISTA.ValueChanged, cboRELE1.SelectedIndexChanged, nudTEMPO_RELE1.ValueChanged, cboRELE2.SelectedIndexChanged,
        nudTEMPO_RELE2.ValueChanged, chkRELES_ON.CheckedChanged, chkNAO_ACIONAR_FUNCAO.CheckedChanged, chkPADRAO_DATA.CheckedChanged,
        txtPADRAO_L1.TextChanged, txtPADRAO_L2.TextChanged, chkENTRADA_DATA.CheckedChanged, txtENTRADA_L1.TextChanged,
        txtENTRADA_L2.TextChanged, chkSAIDA_DATA.CheckedChanged, txtSAIDA_L1.TextChanged, txtSAIDA_L2.TextChanged
        alterou_dados = True
    End Sub

End Class
