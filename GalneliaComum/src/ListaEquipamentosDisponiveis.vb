''' <summary>
''' The catalogue of equipment types (the tipo column of equipamentos) and what each one can do.
''' Types up to 100 are the models the program drives with its own device classes; types from 101
''' on are the models registered in equipamentos_modelos (see EquipamentosModelos), driven by
''' external programs, whose brand is reported as "Modelo".
''' </summary>
Public Class ListaEquipamentosDisponiveis

    Private Const MARCA_MODELO_CADASTRADO As String = "Modelo"
    Private Const PRIMEIRO_MODELO_CADASTRADO As Integer = 101

    ''' <summary>
    ''' One catalogue row. Pacote is the setting (CFG_EQUIP_*) that enables the brand's
    ''' communication package; empty means the brand needs none.
    ''' </summary>
    Private Structure stuMODELO_EQUIPAMENTO
        Dim ID As Integer
        Dim Marca As String
        Dim Modelo As String
        Dim Pacote As String
        Dim VersoesEpron As String
        Dim Online As Boolean
        Dim Offline As Boolean
        Dim Urna As Boolean
        Dim EnvConfig As Boolean
        Dim PossivelCatraca As Boolean
        Dim UsaTempoOnline As Boolean
        Dim Digital As Boolean
        Dim EnvDataHora As Boolean
        Dim EnvListaAcesso As Boolean
        Dim RecRegistros As Boolean
        Dim EnvRecDigitais As Boolean
        Dim MensagemEspecifica As Boolean
        Dim NIdentificadorLetras As Boolean
        Dim CodigoLetras As Boolean
    End Structure

    Private minhaSESSAO As Sessao
    Private mSomentePacotesHabilitados As Boolean
    Private lstMODELOS As List(Of stuMODELO_EQUIPAMENTO)
    Private lstMODELOS_CADASTRADOS As List(Of stuMODELO_EQUIPAMENTO)

    ''' <summary>
    ''' With SomentePacotesHabilitados, RetornaLista leaves out the brands whose communication
    ''' package setting (CFG_EQUIP_*) is not "True". The other answers do not depend on it.
    ''' </summary>
    Public Sub New(ByVal DLLSessao As Sessao, ByVal SomentePacotesHabilitados As Boolean)
        minhaSESSAO = DLLSessao
        mSomentePacotesHabilitados = SomentePacotesHabilitados
        lstMODELOS = New List(Of stuMODELO_EQUIPAMENTO)

        ' Henry: 6x (Henry6x) or 7x (Henry7x kernel) by the Epron version; 3 and 4 read
        ' fingerprints (Henry7x biometrics), 9 and 10 are controllers, 13 is read through the SF
        ' file (HenrySF) and 17 is the Primme Acesso (HenryPrimmeAcesso).
        AdicionaHenry(0, "6x/7x", "6x;7x", False)
        AdicionaHenry(1, "6x/7x", "6x;7x", False)
        AdicionaHenry(3, "7x Biometria", "7x", True)
        AdicionaHenry(4, "7x Biometria", "7x", True)
        AdicionaHenry(7, "7x", "7x", False)
        AdicionaHenry(9, "7x Controladora", "7x", False)
        AdicionaHenry(10, "7x Controladora", "7x", False)
        Adiciona(New stuMODELO_EQUIPAMENTO With {.ID = 13, .Marca = "Henry", .Modelo = "SF", .Pacote = CFG_EQUIP_HENRY,
                 .Offline = True, .EnvDataHora = True, .RecRegistros = True})
        Adiciona(New stuMODELO_EQUIPAMENTO With {.ID = 17, .Marca = "Henry", .Modelo = "Primme Acesso", .Pacote = CFG_EQUIP_HENRY,
                 .Online = True, .Offline = True, .EnvConfig = True, .PossivelCatraca = True, .UsaTempoOnline = True, .Digital = True,
                 .EnvDataHora = True, .EnvListaAcesso = True, .RecRegistros = True, .EnvRecDigitais = True})
        ' Topdata Inner (Inner, EasyInner.dll), the only model with a card collector (urna).
        Adiciona(New stuMODELO_EQUIPAMENTO With {.ID = 5, .Marca = "Topdata", .Modelo = "Inner", .Pacote = CFG_EQUIP_TOPDATA,
                 .Online = True, .Offline = True, .Urna = True, .EnvConfig = True, .PossivelCatraca = True, .UsaTempoOnline = True,
                 .Digital = True, .EnvDataHora = True, .EnvListaAcesso = True, .RecRegistros = True, .EnvRecDigitais = True})
        ' Digicon MCA Net (DigiconMCANet) with the Sagem reader.
        Adiciona(New stuMODELO_EQUIPAMENTO With {.ID = 8, .Marca = "Digicon", .Modelo = "MCA Net", .Pacote = CFG_EQUIP_DIGICON,
                 .Online = True, .Offline = True, .EnvConfig = True, .PossivelCatraca = True, .UsaTempoOnline = True, .Digital = True,
                 .EnvDataHora = True, .EnvListaAcesso = True, .RecRegistros = True, .EnvRecDigitais = True})
        ' Trix XTM (TrixXTM, XPCOM32.DLL).
        Adiciona(New stuMODELO_EQUIPAMENTO With {.ID = 11, .Marca = "Trix", .Modelo = "XTM", .Pacote = CFG_EQUIP_TRIX,
                 .Online = True, .Offline = True, .EnvConfig = True, .PossivelCatraca = True, .UsaTempoOnline = True, .Digital = True,
                 .EnvDataHora = True, .EnvListaAcesso = True, .RecRegistros = True, .EnvRecDigitais = True})
        ' Tecnibra TCA IHM (TecnibraTCAIHM); it takes no person list.
        Adiciona(New stuMODELO_EQUIPAMENTO With {.ID = 12, .Marca = "Tecnibra", .Modelo = "TCA IHM", .Pacote = CFG_EQUIP_TECNIBRA,
                 .Online = True, .Offline = True, .EnvConfig = True, .PossivelCatraca = True, .UsaTempoOnline = True, .Digital = True,
                 .EnvDataHora = True, .RecRegistros = True, .EnvRecDigitais = True})
        ' IR/Schlage HandKey hand reader (IRHandKey); it keeps no configuration and takes no person list.
        Adiciona(New stuMODELO_EQUIPAMENTO With {.ID = 14, .Marca = "IR/Schlage", .Modelo = "HandKey", .Pacote = CFG_EQUIP_IR,
                 .Online = True, .Offline = True, .UsaTempoOnline = True, .Digital = True,
                 .EnvDataHora = True, .RecRegistros = True, .EnvRecDigitais = True})
        ' Maxtel UTRM (MaxtelUTRM), cards only.
        Adiciona(New stuMODELO_EQUIPAMENTO With {.ID = 15, .Marca = "Maxtel", .Modelo = "UTRM", .Pacote = CFG_EQUIP_MAXTEL,
                 .Online = True, .Offline = True, .EnvConfig = True, .PossivelCatraca = True, .UsaTempoOnline = True,
                 .EnvDataHora = True, .EnvListaAcesso = True, .RecRegistros = True})
        ' The program's own fingerprint station (BiometriaGalnelia): online only, templates stay in
        ' the database.
        Adiciona(New stuMODELO_EQUIPAMENTO With {.ID = 19, .Marca = "Galnelia", .Modelo = "Biometria", .Pacote = "",
                 .Online = True, .EnvConfig = True, .PossivelCatraca = True, .Digital = True})
        ' Anviz (Anviz), offline only. EnvConfig opens its configuration screen, which reads the
        ' terminal's status; the terminal takes no configuration.
        Adiciona(New stuMODELO_EQUIPAMENTO With {.ID = 20, .Marca = "Anviz", .Modelo = "Anviz", .Pacote = CFG_EQUIP_ANVIZ,
                 .Offline = True, .EnvConfig = True, .Digital = True,
                 .EnvDataHora = True, .EnvListaAcesso = True, .RecRegistros = True, .EnvRecDigitais = True})
        ' Proveu (ProveuAcesso): its settings go with the person list and its fingerprints are kept
        ' by the terminal's own biometric manager.
        Adiciona(New stuMODELO_EQUIPAMENTO With {.ID = 16, .Marca = "Proveu", .Modelo = "Acesso", .Pacote = CFG_EQUIP_PROVEU,
                 .Online = True, .Offline = True, .EnvConfig = True, .PossivelCatraca = True, .UsaTempoOnline = True, .Digital = True,
                 .EnvDataHora = True, .EnvListaAcesso = True, .RecRegistros = True})
        ' Virdi AC2100 (VirdiAC2100), offline only: fingerprints are enrolled and kept in the terminal,
        ' the class neither lists nor transfers them, and it does not set the clock.
        Adiciona(New stuMODELO_EQUIPAMENTO With {.ID = 18, .Marca = "Virdi", .Modelo = "AC2100", .Pacote = CFG_EQUIP_VIRDI,
                 .Offline = True, .EnvConfig = True, .EnvListaAcesso = True, .RecRegistros = True})
    End Sub

    ''' <summary>
    ''' Henry 6x/7x rows. Only the 7x kernel takes letters in badges and specific messages go to
    ''' both versions.
    ''' </summary>
    Private Sub AdicionaHenry(ByVal ID As Integer, ByVal Modelo As String, ByVal Versoes As String, ByVal Biometria As Boolean)
        Adiciona(New stuMODELO_EQUIPAMENTO With {.ID = ID, .Marca = "Henry", .Modelo = Modelo, .Pacote = CFG_EQUIP_HENRY, .VersoesEpron = Versoes,
                 .Online = True, .Offline = True, .EnvConfig = True, .PossivelCatraca = True, .UsaTempoOnline = True, .Digital = Biometria,
                 .EnvDataHora = True, .EnvListaAcesso = True, .RecRegistros = True, .EnvRecDigitais = Biometria,
                 .MensagemEspecifica = True, .NIdentificadorLetras = Not Versoes.Contains("6x")})
    End Sub

    Private Sub Adiciona(ByVal Modelo As stuMODELO_EQUIPAMENTO)
        If Modelo.VersoesEpron Is Nothing Then Modelo.VersoesEpron = ""
        lstMODELOS.Add(Modelo)
    End Sub

    ''' <summary>
    ''' The models registered in equipamentos_modelos, read once per instance. A model can do
    ''' what its programs are set for.
    ''' </summary>
    Private Function ModelosCadastrados() As List(Of stuMODELO_EQUIPAMENTO)
        If lstMODELOS_CADASTRADOS Is Nothing Then
            lstMODELOS_CADASTRADOS = New List(Of stuMODELO_EQUIPAMENTO)
            Dim Tabela As DataTable = New Consultas(minhaSESSAO).RetornaTabela("select * from equipamentos_modelos order by id", 0, False)
            Dim Preenchido As Func(Of DataRow, String, Boolean) = Function(r, c) Not IsDBNull(r(c)) AndAlso r(c).ToString.Trim <> ""

            For Each Linha As DataRow In Tabela.Rows
                Dim Digitais As Boolean = Not IsDBNull(Linha("usa_digitais")) AndAlso CBool(Linha("usa_digitais"))
                lstMODELOS_CADASTRADOS.Add(New stuMODELO_EQUIPAMENTO With {
                    .ID = CInt(Linha("id")), .Marca = Linha("marca").ToString, .Modelo = Linha("modelo").ToString, .Pacote = "", .VersoesEpron = "",
                    .Offline = True, .EnvConfig = Preenchido(Linha, "prg_configuracao"), .Digital = Digitais,
                    .EnvListaAcesso = Preenchido(Linha, "prg_env_dados"),
                    .RecRegistros = Preenchido(Linha, "prg_rec_dados") OrElse Preenchido(Linha, "rec_nome_arquivo"),
                    .EnvRecDigitais = Digitais AndAlso Preenchido(Linha, "prg_man_digitais"),
                    .CodigoLetras = True})
            Next
        End If

        Return lstMODELOS_CADASTRADOS
    End Function

    ''' <summary>
    ''' The row of Tipo, or Nothing in ID 0 with Marca Nothing when the type is unknown.
    ''' </summary>
    Private Function Localiza(ByVal Tipo As Integer) As stuMODELO_EQUIPAMENTO
        Dim Lista As List(Of stuMODELO_EQUIPAMENTO) = If(Tipo >= PRIMEIRO_MODELO_CADASTRADO, ModelosCadastrados(), lstMODELOS)
        For Each Modelo As stuMODELO_EQUIPAMENTO In Lista
            If Modelo.ID = Tipo Then Return Modelo
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The brand of Tipo ("Henry", "Topdata", ...), or "" for an unknown type. ComModelo appends
    ''' " - " and the model. A model registered in equipamentos_modelos answers "Modelo" unless
    ''' IdentificarModeloCadastrado is False, when its registered brand is given.
    ''' </summary>
    Public Function RetornaMarca(ByVal Tipo As Integer, Optional ByVal ComModelo As Boolean = False, Optional ByVal IdentificarModeloCadastrado As Boolean = True) As String
        Dim Modelo As stuMODELO_EQUIPAMENTO = Localiza(Tipo)
        If Modelo.Marca Is Nothing Then Return ""

        Dim Marca As String = Modelo.Marca
        If Tipo >= PRIMEIRO_MODELO_CADASTRADO AndAlso IdentificarModeloCadastrado Then Marca = MARCA_MODELO_CADASTRADO
        If ComModelo Then Marca &= " - " & Modelo.Modelo

        Return Marca
    End Function

    ''' <summary>
    ''' One row per type: id, marca, modelo, VersoesEpron (";"-separated, empty when the model has
    ''' no Epron versions) and the Boolean capability columns. IncluirModelosCadastrados adds the
    ''' models of equipamentos_modelos with marca "Modelo".
    ''' </summary>
    Public Function RetornaLista(ByVal IncluirModelosCadastrados As Boolean) As DataTable
        Dim Tabela As New DataTable("equipamentos_disponiveis")

        Tabela.Columns.Add("id", GetType(Integer))
        Tabela.Columns.Add("marca", GetType(String))
        Tabela.Columns.Add("modelo", GetType(String))
        Tabela.Columns.Add("VersoesEpron", GetType(String))
        For Each Coluna As String In {"online", "offline", "Urna", "EnvConfig", "PossivelCatraca", "UsaTempoOnline", "Digital",
                                      "EnvDataHora", "EnvListaAcesso", "RecRegistros", "EnvRecDigitais", "MensagemEspecifica"}
            Tabela.Columns.Add(Coluna, GetType(Boolean))
        Next

        Dim Modelos As New List(Of stuMODELO_EQUIPAMENTO)(lstMODELOS)
        If IncluirModelosCadastrados Then Modelos.AddRange(ModelosCadastrados())

        For Each Modelo As stuMODELO_EQUIPAMENTO In Modelos
            If mSomentePacotesHabilitados AndAlso Modelo.Pacote <> "" AndAlso Not minhaSESSAO.LerConfig(Modelo.Pacote).Equals("True") Then Continue For

            Tabela.Rows.Add(Modelo.ID, If(Modelo.ID >= PRIMEIRO_MODELO_CADASTRADO, MARCA_MODELO_CADASTRADO, Modelo.Marca), Modelo.Modelo,
                            Modelo.VersoesEpron, Modelo.Online, Modelo.Offline, Modelo.Urna, Modelo.EnvConfig, Modelo.PossivelCatraca,
                            Modelo.UsaTempoOnline, Modelo.Digital, Modelo.EnvDataHora, Modelo.EnvListaAcesso, Modelo.RecRegistros,
                            Modelo.EnvRecDigitais, Modelo.MensagemEspecifica)
        Next

        Return Tabela
    End Function

    ''' <summary>True when the model reads fingerprints.</summary>
    Public Function UsaDigital(ByVal Tipo As Integer) As Boolean
        Return Localiza(Tipo).Digital
    End Function

    Public Function PermiteEnvioDataHora(ByVal Tipo As Integer) As Boolean
        Return Localiza(Tipo).EnvDataHora
    End Function

    Public Function PermiteEnvioListaAcesso(ByVal Tipo As Integer) As Boolean
        Return Localiza(Tipo).EnvListaAcesso
    End Function

    Public Function PermiteRecebimentoRegistros(ByVal Tipo As Integer) As Boolean
        Return Localiza(Tipo).RecRegistros
    End Function

    ''' <summary>
    ''' True when fingerprints are sent to and read from the device itself. The program's own
    ''' fingerprint station reads fingerprints but keeps them in the database.
    ''' </summary>
    Public Function PermiteEnvioRecebimentoDigitais(ByVal Tipo As Integer) As Boolean
        Return Localiza(Tipo).EnvRecDigitais
    End Function

    Public Function EnviaMensagemEspecifica(ByVal Tipo As Integer) As Boolean
        Return Localiza(Tipo).MensagemEspecifica
    End Function

    ''' <summary>True when the device takes identifiers (badges) with letters.</summary>
    Public Function UsaNIdentificadorComLetras(ByVal Tipo As Integer) As Boolean
        Return Localiza(Tipo).NIdentificadorLetras
    End Function

    ''' <summary>
    ''' True when the equipment code may hold letters. The program's own models use the code as a
    ''' numeric device address; a registered model only passes it to its programs.
    ''' </summary>
    Public Function UsaCodigoEquipamentoComLetras(ByVal Tipo As Integer) As Boolean
        Return Localiza(Tipo).CodigoLetras
    End Function

End Class
