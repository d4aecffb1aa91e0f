Imports Galnelia.Comum
Imports Galnelia.Comum.HenryPrimmeAcesso

Partial Public Class frmCONFIG_PRIMMEACESSO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the device record; called by the equipment form before ShowDialog.
    ''' </summary>
    Public Sub AbreConfiguracoes(ByVal EquipamentoID As Integer)
        ' The record is located by its id and its data is placed in dadosEquipamento, which Load
        ' reads later, so this must run before the form is shown.
        Dim objEQUIP As New Equipamentos(DLLSessao)
        objEQUIP.LocalizarEquipamento(EquipamentoID, dadosEquipamento)
        ' A record with no stored configuration gets an empty string, so RetornaConfig is given a
        ' string rather than Nothing and Load shows the first-time notice.
        If dadosEquipamento.Config Is Nothing Then dadosEquipamento.Config = ""
    End Sub

    Private Sub frmCONFIG_PRIMMEACESSO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DLLSessao.TraduzTela(Me, Nothing, False, False)

        ' Both panels are centred over the form each time it loads, so they stay centred at
        ' whatever size the form has.
        CentralizaObjeto(pnlCOMUNICANDO, Me)
        CentralizaObjeto(pnlAVISO_PRIMEIRA_VEZ, Me)
        pnlCOMUNICANDO.Visible = False
        ' A device whose settings were never received or saved shows the first-time notice.
        pnlAVISO_PRIMEIRA_VEZ.Visible = dadosEquipamento.Config = ""
        ' The notice is raised above the other controls so it is not hidden behind them when it is
        ' visible.
        pnlAVISO_PRIMEIRA_VEZ.BringToFront()

        ' A new status table with two text columns is built on each load, so nothing from an
        ' earlier load carries over.
        dtStatus = New DataTable
        dtStatus.Columns.Add("informacao", GetType(String))
        dtStatus.Columns.Add("valor", GetType(String))

        ' The combos are bound first, so they already hold their items when the parsed
        ' configuration is passed to CarregaDadosConfig.
        EncheCombos()
        CarregaDadosConfig(primme.RetornaConfig(dadosEquipamento.Config))

        ' The flag is cleared last, so any change flagged while the controls were being filled is
        ' not counted as an edit by the user.
        alterou_dados = False
    End Sub

    Private Sub frmCONFIG_PRIMMEACESSO_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while a send or receive is running.
        If pnlCOMUNICANDO.Visible Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Binds each combo to a table of (id, descricao); the id column holds the value stored in
    ''' the configuration, so Procura_Item_Combo finds it by its text.
    ''' </summary>
    Private Sub EncheCombos()
        ' T shortens the translation call for each description. Texts that are product or standard
        ' names, such as Wiegand or ABNT2, are passed as they are.
        Dim T As Func(Of String, String) = Function(texto) DLLSessao.TraduzPalavra(texto, False, False)

        ' Directions first: the reader, keypad and module handlers reset their direction combo.
        Dim direcoes As DataTable = Tabela({TiposDirecoes.Bloqueado, T("Bloqueado")},
                                           {TiposDirecoes.Ambos, T("Pergunta E/S")},
                                           {TiposDirecoes.Entrada, T("Entrada")},
                                           {TiposDirecoes.Saida, T("Saída")})
        ' Each combo gets its own copy of the table. Combos bound to the same DataTable in the
        ' same form share one current position, so choosing a direction in one would change all
        ' four.
        Liga(cboSENTIDO1, direcoes.Copy)
        Liga(cboSENTIDO2, direcoes.Copy)
        Liga(cboSENTIDO_BIOMETRICO, direcoes.Copy)
        Liga(cboSENTIDO_TECLADO, direcoes.Copy)

        Liga(cboLAYOUT_TECLADO, Tabela({ConfiguracoesLayoutTeclado.ABNT2, "ABNT2"}, {ConfiguracoesLayoutTeclado.USA, "USA"}))

        Dim leitores As DataTable = Tabela({ConfiguracoesLeitores.Nenhum, T("Nenhuma")},
                                           {ConfiguracoesLeitores.CodigoDeBarras, T("Código de barras")},
                                           {ConfiguracoesLeitores.Wiegand, "Wiegand"},
                                           {ConfiguracoesLeitores.AbatrackII, "Abatrack II"},
                                           {ConfiguracoesLeitores.ProximidadeEBarras, T("Proximidade e barras")},
                                           {ConfiguracoesLeitores.Mifare, "Mifare"},
                                           {ConfiguracoesLeitores.BarrasWiegandEMifare, T("Barras, Wiegand e Mifare")},
                                           {ConfiguracoesLeitores.BarrasMifare, T("Barras e Mifare")},
                                           {ConfiguracoesLeitores.WigandMifare, T("Wiegand e Mifare")})
        Liga(cboTIPO_LEITORA1, leitores.Copy)
        Liga(cboTIPO_LEITORA2, leitores.Copy)

        ' This table is built by hand because its id is Boolean, and Tabela always converts the id
        ' to Byte.
        Dim habilitado As New DataTable
        habilitado.Columns.Add("id", GetType(Boolean))
        habilitado.Columns.Add("descricao", GetType(String))
        habilitado.Rows.Add(False, T("Nenhum"))
        habilitado.Rows.Add(True, T("Habilitado"))
        ' The biometric module and the keypad type each get their own copy, for the same reason as
        ' the direction combos.
        Liga(cboMODULO_BIOMETRICO, habilitado.Copy)
        Liga(cboTIPO_TECLADO, habilitado.Copy)

        Dim reles As DataTable = Tabela({ConfiguracoesRele.Desativado, T("Desativado")},
                                        {ConfiguracoesRele.SomenteEntrada, T("Somente entrada")},
                                        {ConfiguracoesRele.SomenteSaida, T("Somente saída")},
                                        {ConfiguracoesRele.AmbosOsLados, T("Ambos os lados")},
                                        {ConfiguracoesRele.ConformeLista, T("Conforme lista")},
                                        {ConfiguracoesRele.ConformeEntradaDigital, T("Conforme entrada digital")})
        Liga(cboRELE1, reles.Copy)
        Liga(cboRELE2, reles.Copy)
        Liga(cboRELE3, reles.Copy)

        Dim sensores As DataTable = Tabela({ConfiguracoesEntradasDig.Desabilitado, T("Desabilitado")},
                                           {ConfiguracoesEntradasDig.Botao, T("Botão")},
                                           {ConfiguracoesEntradasDig.Porta, T("Porta")},
                                           {ConfiguracoesEntradasDig.Alarme, T("Alarme")})
        Liga(cboSENSOR1, sensores.Copy)
        Liga(cboSENSOR2, sensores.Copy)

        Liga(cboGERENCIAMENTO_ACESSO, Tabela({TipoAcessoUsuario.BloquearNaoCadastrados, T("Bloquear não cadastrados")},
                                             {TipoAcessoUsuario.LivreNaoCadastrados, T("Livre para não cadastrados")},
                                             {TipoAcessoUsuario.LivreTodos, T("Livre para todos")}))

        Liga(cboMODO, Tabela({TiposValidacoes.Offline, "Offline"},
                             {TiposValidacoes.Online, "Online"},
                             {TiposValidacoes.OnOff, "Online/Offline"},
                             {TiposValidacoes.ModoAcessoProx, T("Acesso por proximidade")}))

        Liga(cboTIPO_GRAVACAO, Tabela({TiposGravacaoRegistro.Todos, T("Gravar todos")},
                                      {TiposGravacaoRegistro.Nenhum, T("Não gravar registros")},
                                      {TiposGravacaoRegistro.Negados, T("Gravar somente negados")},
                                      {TiposGravacaoRegistro.Liberados, T("Gravar somente liberados")}))

        Liga(cboTAMPER, Tabela({ConfiguracoesTamper.Desabilitado, T("Desabilitado")},
                               {ConfiguracoesTamper.Alerta, T("Alerta")},
                               {ConfiguracoesTamper.Bloqueio, T("Bloqueio")},
                               {ConfiguracoesTamper.AlertaMaisBloqueio, T("Alerta e bloqueio")}))

        Dim mensagens As DataTable = Tabela({TipoMensagensPadrao.Desativada, T("Desativada")},
                                            {TipoMensagensPadrao.Matricula, T("Matrícula")},
                                            {TipoMensagensPadrao.Personalizada, T("Personalizada")},
                                            {TipoMensagensPadrao.Saudacao, T("Saudação")},
                                            {TipoMensagensPadrao.DataHora, T("Data e Hora")},
                                            {TipoMensagensPadrao.NomeDoEmpregado, T("Nome")})
        Liga(cboMEN_ENT_L1, mensagens.Copy)
        Liga(cboMEN_ENT_L2, mensagens.Copy)
        Liga(cboMEN_SAI_L1, mensagens.Copy)
        Liga(cboMEN_SAI_L2, mensagens.Copy)
    End Sub

    ''' <summary>
    ''' Each argument is a pair of {value, text}. For example, {TiposDirecoes.Entrada, T("Entrada")}
    ''' becomes a row whose id is CByte of that enum value and whose descricao is the translated
    ''' text. CByte raises an overflow for any value outside 0 to 255. A pair with fewer than two
    ''' elements fails on the index, and any extra elements are ignored.
    ''' </summary>
    Private Function Tabela(ParamArray itens As Object()()) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("id", GetType(Byte))
        dt.Columns.Add("descricao", GetType(String))
        For Each item As Object() In itens
            dt.Rows.Add(CByte(item(0)), item(1))
        Next
        Return dt
    End Function

    ''' <summary>
    ''' The display and value columns are named before DataSource is set, so when binding happens
    ''' the combo already shows descricao and returns id as its SelectedValue.
    ''' </summary>
    Private Sub Liga(ByVal combo As Galnelia.ControlsNet.secCOMBOBOX, ByVal dt As DataTable)
        combo.DisplayMember = "descricao"
        combo.ValueMember = "id"
        combo.DataSource = dt
    End Sub

End Class
