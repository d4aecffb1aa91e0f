' Manages this installation's license registration. Limits such as people tier, equipment count
' and web or mini flags live in the registro_sistema_config table, while an expiry date, a monthly
' flag and a last-OK date go into the session's text config. Checks are delegated to a
' vhc.clsREG_SEC object created in the constructor: RetornaConfigsDLL gathers the stored limits,
' live counts, company data and a brand code into a vhc.stuCONFIGS_REGISTRO, and
' RetornaRegistrosPendentes feeds it and the stored product keys to that object and maps its
' verdict. RegistraSistema stores a key only after that object accepts it.
Imports Galnelia.DBA

Public Class RegistroSistema

    ''' <summary>
    ''' Mirrors vhc.SituacoesRegistro by name; RetornaRegistrosPendentes translates each value case
    ''' by case rather than by casting.
    ''' </summary>
    Public Enum SituacoesRegistro
        OK = 0
        RegistroNaoConfigurado = 1
        LimitePessoasExcedido = 2
        LimiteEquipamentosExcedido = 3
        ErroAoConectar = 4
        ErroAoCriarDLL = 5
        DataDoWindowsAlterada = 6
        ValidadeExcedida = 7
        LimiteDeTentativasExcedido = 8
        LimiteVisitantesExcedido = 9
    End Enum

    ''' <summary>
    ''' Stored as a byte in quantidade_pessoas. Values are not in size order, so always go through
    ''' CQuantidadeInteira to get the numeric limit.
    ''' </summary>
    Public Enum TiposQuantidadesPessoas As Byte
        Ate200 = 0
        Ate1000 = 1
        Ate10000 = 2
        Ilimitado = 3
        Ate400 = 4
        Ate600 = 5
        Ate800 = 6
        Ate2000 = 7
        Ate3000 = 8
        Ate5000 = 9
        Ate15000 = 10
        Ate20000 = 11
    End Enum

    Dim minhaSESSAO As Sessao
    ''' <summary>
    ''' Stays Nothing when the constructor fails to create it; every method that uses it checks for
    ''' Nothing first.
    ''' </summary>
    Dim objREGISTRO As vhc.clsREG_SEC

    Public Sub New(ByRef SessaoAtual As Sessao)

        ' momento da atribuição de SESSAO de forma global 
        minhaSESSAO = SessaoAtual

        ' tenta criar objeto da classe de Registro
        Try
            ' A failure here is logged and swallowed, so construction always succeeds and callers
            ' only see the problem later as ErroAoCriarDLL or False.
            objREGISTRO = New vhc.clsREG_SEC
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            objREGISTRO = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Se retornar True o estado do HD (existente ou não) não será verificado para o registro da aplicação
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PermiteSemHD() As Boolean
        ' The HDX code must match a value derived from the first company's name; see
        ' HDX_Habilitado.
        Return HDX_Habilitado()
    End Function

    Public Function SalvarConfigRegistro(ByVal QuantidadePessoas As TiposQuantidadesPessoas, ByVal NEquipamentos As Integer,
                                         ByVal NEventos As Integer, ByVal MWeb As Boolean, Optional ByVal DataValidade As Date =
                                         Nothing, Optional ByVal MiniAcesso As Boolean = False,
                                         Optional ByVal TipoMensalidade As Boolean = False) As Boolean

        Dim DBRegAltera As IDBConnection
        Dim strConfig As String = ""
        ' Zero or negative equipment counts are stored as 1. RetornaConfigRegistro applies the
        ' same floor when reading.
        If NEquipamentos <= 0 Then NEquipamentos = 1
        Try
            'Grava no banco
            DBRegAltera = Cria_Database(minhaSESSAO)
            DBRegAltera.Inicia_Update("registro_sistema_config")
            DBRegAltera.Insere_Campo("quantidade_pessoas", CByte(QuantidadePessoas), TiposCampos.Inteiro)
            DBRegAltera.Insere_Campo("n_equipamentos", NEquipamentos, TiposCampos.Inteiro)
            DBRegAltera.Insere_Campo("n_eventos", NEventos, TiposCampos.Inteiro)
            DBRegAltera.Insere_Campo("tipo_web", MWeb, TiposCampos.Logico)
            DBRegAltera.Insere_Campo("mini_acesso", MiniAcesso, TiposCampos.Logico)
            ' The text-config values are written only when Atualiza reports exactly one affected
            ' row. Otherwise the database and text config are left out of step and False is
            ' returned.
            If DBRegAltera.Atualiza = 1 Then
                'monta configuracao a ser registrada
                If Not IsNothing(DataValidade) And DataValidade > Date.MinValue Then
                    ' Encoding is the last digit of the year followed by MMdd. For example, a year
                    ' ending in 5 with March 9 gives "50309", which RetornaConfigRegistro decodes.
                    strConfig = DataValidade.Year.ToString.Substring(DataValidade.Year.ToString.Length - 1)
                    strConfig &= DataValidade.ToString("MMdd")
                End If
                'Grava config no arquivo texto via Sessao
                minhaSESSAO.SalvarConfig("ConfigDB", strConfig)
                ' Saved as the text of the Boolean, which Boolean.TryParse reads back.
                minhaSESSAO.SalvarConfig("RegMensalidade", CStr(TipoMensalidade))
                GeraLog(minhaSESSAO, TiposLog.RegistroSistemaConfigurado, "")
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any exception, including a failure to open the database, gives False without
            ' logging.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Only the ByRef arguments reach the caller; NEventos is ByVal. Returns False when the table
    ''' has no row or on any exception. DataValidade and TipoMensalidade are still loaded from the
    ''' text config when no row exists.
    ''' </summary>
    Public Function RetornaConfigRegistro(ByRef QuantidadePessoas As TiposQuantidadesPessoas,
                                          ByRef NEquipamentos As Integer,
                                          ByVal NEventos As Integer,
                                          ByRef MWeb As Boolean,
                                          ByRef DataValidade As Date,
                                          ByRef MiniAcesso As Boolean,
                                          ByRef TipoMensalidade As Boolean) As Boolean

        Dim DBRegCfg As IDBConnection
        Dim DT As DataTable, strTmp As String, StrConfig As String
        Try
            'Carrega do banco de dados
            DBRegCfg = Cria_Database(minhaSESSAO)
            DT = DBRegCfg.RetornaTabela("SELECT * FROM registro_sistema_config", 0)

            If DT.Rows.Count = 0 Then
                RetornaConfigRegistro = False
            Else
                ' Only the first row is read; the table is treated as holding a single
                ' configuration row.
                QuantidadePessoas = CByte(DT.Rows(0)("quantidade_pessoas"))
                NEquipamentos = CInt(DT.Rows(0)("n_equipamentos"))
                NEventos = CInt(DT.Rows(0)("n_eventos"))
                MWeb = CBool(DT.Rows(0)("tipo_web"))
                MiniAcesso = CBool(DT.Rows(0)("mini_acesso"))

                If NEquipamentos = 0 Then NEquipamentos = 1
                RetornaConfigRegistro = True
            End If

            DT.Dispose()

            'Carrega do arquivo texto Config via Sessao
            DataValidade = Nothing
            ' DataValidade is reset first, so an empty ConfigDB yields the Date default.
            StrConfig = minhaSESSAO.LerConfig("ConfigDB")

            If StrConfig.Length <> 0 Then
                ' Rebuilds the four-digit year by prefixing "201" to the stored digit, e.g.
                ' "50309" gives "2015".
                strTmp = "201" + StrConfig.Substring(0, 1)
                ' Rearranges to day/month/year text, e.g. "50309" becomes "09/03/2015"; CDate then
                ' parses it under the current culture.
                strTmp = StrConfig.Substring(3, 2) & "/" & StrConfig.Substring(1, 2) & "/" & strTmp

                DataValidade = CDate(strTmp)
            End If

            ' A missing or unparsable value leaves TipoMensalidade False.
            Boolean.TryParse(minhaSESSAO.LerConfig("RegMensalidade"), TipoMensalidade)

        Catch ex As Exception
            ' Reached also when ConfigDB is shorter than five characters or CDate rejects the
            ' text.
            RetornaConfigRegistro = False
        End Try

    End Function

    ''' <summary>
    ''' Verifica se existe mudanças em relação
    ''' ao número de equipamentos
    ''' </summary>
    ''' <param name="dtREGISTROS">Tabela com todos os registros no formato: IDProduto, IDEmpresa, Nome, Registro</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RetornaRegistrosPendentes(ByVal dtREGISTROS As DataTable) As SituacoesRegistro

        ' Order matters: configs are set, the key table is prepared and filled, and only then is
        ' processing run.
        Dim CodSit As vhc.SituacoesRegistro, Sitstr As String

        ' The vhc object could not be created in the constructor, so nothing is checked or listed.
        If IsNothing(objREGISTRO) Then
            RetornaRegistrosPendentes = SituacoesRegistro.ErroAoCriarDLL
            Exit Function
        End If

        'Seta configuracoes para o objeto de registro
        objREGISTRO.IniciaConfigs(RetornaConfigsDLL)

        Dim DBRegCfg As New Consultas(minhaSESSAO), DT As DataTable
        ' Each stored (product code, key) pair is passed on; a NULL key is sent as an empty
        ' string.
        DT = DBRegCfg.RetornaTabela("select codigo_produto, chave from registro_sistema", 0, False)

        'Passa a tabela de registro_sistema para o objeto de registro
        objREGISTRO.PreparaTabRegistroSistema()
        For i As Integer = 0 To DT.Rows.Count - 1
            If IsDBNull(DT.Rows(i)(1)) Then
                Sitstr = ""
            Else
                Sitstr = DT.Rows(i)(1).ToString
            End If
            objREGISTRO.InsereTabRegistroSistema(CInt(DT.Rows(i)(0)), Sitstr)
        Next
        'Processa a sincronização
        CodSit = objREGISTRO.ProcessaRegistrosPendentes()

        ' A vhc code not listed here leaves the function's return at its default, 0, which is OK.
        Select Case CodSit
            Case vhc.SituacoesRegistro.LimiteEquipamentosExcedido
                RetornaRegistrosPendentes = SituacoesRegistro.LimiteEquipamentosExcedido
            Case vhc.SituacoesRegistro.LimitePessoasExcedido
                RetornaRegistrosPendentes = SituacoesRegistro.LimitePessoasExcedido
            Case vhc.SituacoesRegistro.RegistroNaoConfigurado
                RetornaRegistrosPendentes = SituacoesRegistro.RegistroNaoConfigurado
            Case vhc.SituacoesRegistro.DataDoWindowsAlterada
                RetornaRegistrosPendentes = SituacoesRegistro.DataDoWindowsAlterada
            Case vhc.SituacoesRegistro.ValidadeExcedida
                RetornaRegistrosPendentes = SituacoesRegistro.ValidadeExcedida
            Case vhc.SituacoesRegistro.LimiteDeTentativasExcedido
                RetornaRegistrosPendentes = SituacoesRegistro.LimiteDeTentativasExcedido
            Case vhc.SituacoesRegistro.LimiteVisitantesExcedido
                RetornaRegistrosPendentes = SituacoesRegistro.LimiteVisitantesExcedido
            Case vhc.SituacoesRegistro.OK
                RetornaRegistrosPendentes = SituacoesRegistro.OK
        End Select

        ' Columns are cleared and redefined on every call so the table matches the IDProduto,
        ' IDEmpresa, Nome, Registro layout.
        If IsNothing(dtREGISTROS) Then dtREGISTROS = New DataTable
        ' Varre a tabela de retorno do objeto de registro
        objREGISTRO.TabRegistroMovePrimeiro()
        With dtREGISTROS
            .Columns.Clear()
            .Columns.Add("IDProduto", GetType(Integer))
            .Columns.Add("IDEmpresa", GetType(Integer))
            .Columns.Add("Nome", GetType(String))
            .Columns.Add("Registro", GetType(String))
        End With
        Dim IDProduto As Integer, IDEmpresa As Integer, Nome As String = "", Registro As String = ""

        ' TabRegistroDados fills the ByRef variables and returns False when the vhc table has no
        ' more rows after TabRegistroMovePrimeiro.
        While (objREGISTRO.TabRegistroDados(IDProduto, IDEmpresa, Nome, Registro))
            dtREGISTROS.Rows.Add(IDProduto, IDEmpresa, Nome, Registro)
        End While

        Dim dia As Date, valr As Integer
        'Se ok, grava a data atual do registro para
        'poder verificar se o sistema foi alterado para o passado (tipo levantar a data do windows)
        If RetornaRegistrosPendentes = SituacoesRegistro.OK Then
            ' Uses the same last-digit-of-year plus MMdd format as ConfigDB. RetornaConfigsDLL
            ' passes this stored value as DataSisCfg on the next check.
            dia = Now
            valr = dia.Year
            Nome = valr.ToString.Substring(Now.Year.ToString.Length - 1)
            Nome &= Now.ToString("MMdd")
            ' Written only on OK, so a failing check keeps the previous date.
            minhaSESSAO.SalvarConfig("SisConfig", Nome)
        End If

    End Function

    ''' <summary>
    ''' Stores a key only if the vhc object accepts it for the product; returns False when that
    ''' object is missing or rejects the key.
    ''' </summary>
    Public Function RegistraSistema(ByVal IDProduto As Integer, ByVal TentativaChave As String) As Boolean

        'Não existe configuração a ser feita para registrar alguma coisa
        'Verifica se pode ser mesmo

        Dim DBRegAltera As IDBConnection

        If IsNothing(objREGISTRO) Then
            RegistraSistema = False
            Exit Function
        End If

        'Se ok chama o comando de registrar do objeto
        If objREGISTRO.ComparaChaveRegistro(IDProduto, TentativaChave, True) Then
            'Faz o registro do sistema no banco de dados

            DBRegAltera = Cria_Database(minhaSESSAO)

            ' Deleting before inserting keeps one row per product from this path, replacing any
            ' earlier key.
            DBRegAltera.Inicia_Delete("registro_sistema")
            DBRegAltera.Insere_Where("codigo_produto", IDProduto, TiposCampos.Inteiro, "=")
            DBRegAltera.Atualiza()

            DBRegAltera.Inicia_Insert("registro_sistema")
            DBRegAltera.Insere_Campo("codigo_produto", IDProduto, TiposCampos.Inteiro)
            DBRegAltera.Insere_Campo("chave", TentativaChave, TiposCampos.Texto)
            ' The key is always bound to company id 1, the same company RetornaConfigsDLL reads.
            DBRegAltera.Insere_Campo("empresa_id", 1, TiposCampos.Inteiro)
            DBRegAltera.Atualiza()

            ' Logs the product id on success.
            GeraLog(minhaSESSAO, TiposLog.RegistroSistema, "PRD=" & IDProduto.ToString)
            RegistraSistema = True
        Else
            RegistraSistema = False
        End If

    End Function

    Public Function PermiteRodarEmRede() As Boolean
        ' Without the vhc object, network use is refused.
        If IsNothing(objREGISTRO) Then
            Return False
        End If
        Return objREGISTRO.PermiteRodarEmRede
    End Function

    ''' <summary>
    ''' Removes every stored key and clears SisConfig, so the next check has no previous OK date to
    ''' compare against.
    ''' </summary>
    Public Sub LimparRegistro()
        Dim DBRegAltera As IDBConnection

        DBRegAltera = Cria_Database(minhaSESSAO)

        DBRegAltera.Inicia_Delete("registro_sistema")
        DBRegAltera.Atualiza()

        minhaSESSAO.SalvarConfig("SisConfig", "")

    End Sub

    Private Function RetornaFabricante() As String

        Dim DT As DataTable, objEQUIPS As ListaEquipamentosDisponiveis
        ' FabArray pairs a numeric registration code (column 0) with a brand name (column 1);
        ' RegDefault "000" is returned when no brand matches.
        Dim marcaone As Integer, marca As String, FabArray(29, 1) As String, RegDefault As String = "000"

        'Tabela com fabricantes e códigos para registro
        FabArray(0, 0) = "89"
        FabArray(0, 1) = "Ahgora"
        FabArray(1, 0) = "6"
        FabArray(1, 1) = "Almitec"
        FabArray(2, 0) = "90"
        FabArray(2, 1) = "Biocontroll"
        FabArray(3, 0) = "51"
        FabArray(3, 1) = "Comet"
        FabArray(4, 0) = "45"
        FabArray(4, 1) = "Commbox"
        FabArray(5, 0) = "29"
        FabArray(5, 1) = "Control ID"
        FabArray(6, 0) = "16"
        FabArray(6, 1) = "CQS"
        FabArray(7, 0) = "66"
        FabArray(7, 1) = "Digicon"
        FabArray(8, 0) = "91"
        FabArray(8, 1) = "Dimep"
        FabArray(9, 0) = "50"
        FabArray(9, 1) = "Diponto"
        FabArray(10, 0) = "3"
        FabArray(10, 1) = "Henry"
        FabArray(11, 0) = "92"
        FabArray(11, 1) = "Inforcomp"
        FabArray(12, 0) = "17"
        FabArray(12, 1) = "KL"
        FabArray(13, 0) = "53"
        FabArray(13, 1) = "Madis Rodbel"
        FabArray(14, 0) = "47"
        FabArray(14, 1) = "Maxs Sistem"
        FabArray(15, 0) = "33"
        FabArray(15, 1) = "MfTech"
        FabArray(16, 0) = "48"
        FabArray(16, 1) = "NeoTempus"
        FabArray(17, 0) = "18"
        FabArray(17, 1) = "Proveu"
        FabArray(18, 0) = "30"
        FabArray(18, 1) = "RW"
        FabArray(19, 0) = "49"
        FabArray(19, 1) = "Smart BR"
        FabArray(20, 0) = "4"
        FabArray(20, 1) = "Tecnibra"
        FabArray(21, 0) = "28"
        FabArray(21, 1) = "Topdata"
        FabArray(22, 0) = "74"
        FabArray(22, 1) = "Trilobit"
        FabArray(23, 0) = "52"
        FabArray(23, 1) = "Trix"
        FabArray(24, 0) = "93"
        FabArray(24, 1) = "Vetronic"
        FabArray(25, 0) = "65"
        FabArray(25, 1) = "Wellcare"
        FabArray(26, 0) = "44"
        FabArray(26, 1) = "ZK"
        FabArray(27, 0) = "46"
        FabArray(27, 1) = "Zuchi"
        FabArray(28, 0) = "94"
        FabArray(28, 1) = "Biometrus"
        FabArray(29, 0) = "95"
        FabArray(29, 1) = "Keypass"

        'recupera equipamentos do banco de dados
        Dim DBRegCfg As New Consultas(minhaSESSAO)
        ' Brand lookup is done by ListaEquipamentosDisponiveis, which translates an equipment type
        ' id into a brand name.
        objEQUIPS = New ListaEquipamentosDisponiveis(minhaSESSAO, False)

        ' Rows are ordered by count descending, so row 0 is the most common equipment type. Ties
        ' fall to whatever order the database returns.
        DT = DBRegCfg.RetornaTabela("select tipo, count(tipo) as c from equipamentos group by tipo order by c desc", 0, False)

        ' No equipment registered gives the default code.
        If DT.Rows.Count = 0 Then Return RegDefault

        If Not IsDBNull(DT.Rows(0)("c")) And Not IsDBNull(DT.Rows(0)("tipo")) Then
            'Traduz o ID de modelo para marca beseado na tabela de equipamentos disponíveis
            marca = objEQUIPS.RetornaMarca(CInt(DT.Rows(0)("tipo")), False, False)
            ' Case-insensitive comparison against each brand; the first match wins.
            For i As Integer = 0 To UBound(FabArray, 1)
                If String.Compare(marca, FabArray(i, 1), True) = 0 Then
                    'marca encontrada - copia código para regdefault
                    marcaone = CInt(FabArray(i, 0))
                    ' Formats to three digits, e.g. code "6" becomes "006".
                    RegDefault = marcaone.ToString("000")
                    Exit For
                End If
            Next
        End If
        Return RegDefault

    End Function

    ''' <summary>
    ''' Returns True only when Config_Especial holds "HDX=" followed by six characters equal to a
    ''' checksum of the first company's name. In every other case it ends without a Return and
    ''' yields False.
    ''' </summary>
    Private Function HDX_Habilitado() As Boolean
        Dim e As DataTable
        Dim conf As String = ""

        '#######################################################
        '# Verificação de registro baseado no HD físico do servidor

        Dim DBR_HDX As New Consultas(minhaSESSAO), S As String = ""

        conf = minhaSESSAO.LerConfig("Config_Especial")

        ' The search is case-insensitive because the config is uppercased before IndexOf.
        Dim posic As Integer = conf.ToUpper().IndexOf("HDX=")

        If posic <> -1 Then

            ' Takes exactly six characters after "HDX="; fewer than six throws
            ' ArgumentOutOfRangeException.
            Dim sug As String = conf.Substring(posic + 4, 6)

            ' Only the company with the lowest id is used.
            e = DBR_HDX.RetornaTabela("select nome from empresas order by id", 1, False)

            If e.Rows.Count <> 0 Then
                Dim soma As Integer
                If Not IsDBNull(e.Rows(0)(0)) Then
                    S = e.Rows(0)(0).ToString.ToUpper

                    ' Sums each character code times 13, e.g. "AB" gives 65*13 + 66*13 = 1703.
                    For i As Integer = 0 To S.Length - 1
                        soma += Asc(S(i)) * 13
                    Next

                    S = soma.ToString
                    ' Keeps the last six digits or left-pads with zeros, so 1703 becomes "001703".
                    If S.Length > 6 Then S = S.Substring(S.Length - 6, 6) Else S = S.PadLeft(6, "0"c)

                End If
            End If

            ' With no company or a NULL name, S stays empty and cannot equal the six-character
            ' value.
            If (sug) = (S) Then Return True

        End If

    End Function

    ''' <summary>
    ''' Builds the input for the vhc object's IniciaConfigs: stored limits, raw text-config dates,
    ''' system type, company 1 data, network and HDX flags, and live counts of people, equipment and
    ''' active visitors.
    ''' </summary>
    Private Function RetornaConfigsDLL() As vhc.stuCONFIGS_REGISTRO
        Dim CfgDLL As vhc.stuCONFIGS_REGISTRO

        'Inicia as configurações
        CfgDLL = New vhc.stuCONFIGS_REGISTRO
        'Preenche
        With CfgDLL
            ' Three-digit brand code from the most common equipment type; see RetornaFabricante.
            .CodFabricante = RetornaFabricante()
            ' Passed as raw encoded strings; the vhc object receives them undecoded.
            .DataSisCfg = minhaSESSAO.LerConfig("SisConfig")
            .DataValidade = minhaSESSAO.LerConfig("ConfigDB")

            Dim QtdPessoas As TiposQuantidadesPessoas, DtValidade As Date, TpMensalidade As Boolean

            ' Writes equipment count, web and mini flags straight into the config fields. Its
            ' Boolean result is not checked.
            RetornaConfigRegistro(QtdPessoas, .NEquipamentos, 0, .TipoWeb, DtValidade, .MiniAcesso, TpMensalidade)

            ' Both the communication service and the consumption module of each product report as
            ' that product; everything else reports as Ponto.
            If minhaSESSAO.TipoSistema = TiposSistema.ClubeNet Or minhaSESSAO.TipoSistema = TiposSistema.ServicodeComunicacaoOnlineClubeNet _
                Or minhaSESSAO.TipoSistema = TiposSistema.ModuloConsumoClubeNet Then
                .TSistema = vhc.TipoSistema.ClubeNet
            ElseIf minhaSESSAO.TipoSistema = TiposSistema.AcademiaNet Or minhaSESSAO.TipoSistema = TiposSistema.ServicodeComunicacaoOnlineAcademiaNet _
                Or minhaSESSAO.TipoSistema = TiposSistema.ModuloConsumoAcademiaNet Then
                .TSistema = vhc.TipoSistema.AcademiaNet
            Else
                .TSistema = vhc.TipoSistema.Ponto
            End If

            .TipoMensalidade = TpMensalidade
            .QuantidadePessoas = QtdPessoas

            Dim DBRCFG As New Consultas(minhaSESSAO), DT As DataTable

            'empresa
            DT = DBRCFG.RetornaTabela("select id,cnpj, nome from empresas where id = 1 order by id", 0, False)
            ' Defaults to empty strings so a missing company or NULL columns still send defined
            ' values.
            .RegEmpresaCNPJ = ""
            .RegEmpresaNome = ""
            If DT.Rows.Count <> 0 Then
                .RegEmpresaID = CInt(DT.Rows(0)("id"))
                If Not IsDBNull(DT.Rows(0)("cnpj")) Then .RegEmpresaCNPJ = DT.Rows(0)("cnpj").ToString
                If Not IsDBNull(DT.Rows(0)("nome")) Then .RegEmpresaNome = DT.Rows(0)("nome").ToString
            End If

            'Rodando por rede
            .RodandoPorRede = minhaSESSAO.ExecutandoViaRede

            'HD
            Dim sem_hd As Boolean = HDX_Habilitado()
            .SemHD = sem_hd

            'Contadores
            DT = DBRCFG.RetornaTabela("select count(id) from pessoas where classificacao_id <> 1 and estado <> 3", 0, False)
            ' Counts non-visitors that are not in state 3; ConsultaLimitePessoas uses the same
            ' query.
            If Not IsDBNull(DT.Rows(0)(0)) Then .SistemaNPessoas = CInt(DT.Rows(0)(0))

            DT = DBRCFG.RetornaTabela("select count(id) from equipamentos", 0, False)
            If Not IsDBNull(DT.Rows(0)(0)) Then .SistemaNEquips = CInt(DT.Rows(0)(0))

            ' Active visitors are classification 1, not in state 3, and holding an identifier.
            DT = DBRCFG.RetornaTabela("select count(id) from pessoas where classificacao_id = 1 and estado <> 3 and n_identificador is not null", 0, False)
            If Not IsDBNull(DT.Rows(0)(0)) Then .SistemaNVisitantesAtivos = CInt(DT.Rows(0)(0))

        End With

        Return CfgDLL
    End Function

    ''' <summary>
    ''' The people registered (with Visitantes, those of classification 1 with a number), counted as in
    ''' RetornaConfigsDLL, and the registration's people limit. True when the limit is reached.
    ''' </summary>
    Public Function ConsultaLimitePessoas(ByRef Quantidade As Integer, ByRef Limite As Integer, ByVal Visitantes As Boolean) As Boolean
        Dim QtdPessoas As TiposQuantidadesPessoas, NEquip As Integer, MWeb As Boolean, DtValidade As Date, Mini As Boolean, TpMensalidade As Boolean

        RetornaConfigRegistro(QtdPessoas, NEquip, 0, MWeb, DtValidade, Mini, TpMensalidade)
        ' Ilimitado maps to Integer.MaxValue, so that limit is never reached in practice.
        Limite = CQuantidadeInteira(QtdPessoas)

        Dim DBRCFG As New Consultas(minhaSESSAO), DT As DataTable
        ' The same people limit is applied to visitors and non-visitors alike.
        If Visitantes Then
            DT = DBRCFG.RetornaTabela("select count(id) from pessoas where classificacao_id = 1 and estado <> 3 and n_identificador is not null", 0, False)
        Else
            DT = DBRCFG.RetornaTabela("select count(id) from pessoas where classificacao_id <> 1 and estado <> 3", 0, False)
        End If
        Quantidade = 0
        If Not IsDBNull(DT.Rows(0)(0)) Then Quantidade = CInt(DT.Rows(0)(0))
        DT.Dispose()

        ' Reaching the limit counts as hit, e.g. tier Ate400 with 400 people returns True.
        Return Quantidade >= Limite
    End Function

    Private Function CQuantidadeInteira(ByVal TipoQuantidade As TiposQuantidadesPessoas) As Integer
        ' A value outside these cases falls through and returns 0, so any count, even zero, is at
        ' or above that limit.
        Select Case TipoQuantidade
            Case TiposQuantidadesPessoas.Ate200
                Return 200
            Case TiposQuantidadesPessoas.Ate1000
                Return 1000

            Case TiposQuantidadesPessoas.Ate10000
                Return 10000

            Case TiposQuantidadesPessoas.Ilimitado
                Return Integer.MaxValue

            Case TiposQuantidadesPessoas.Ate400
                Return 400

            Case TiposQuantidadesPessoas.Ate600
                Return 600

            Case TiposQuantidadesPessoas.Ate800
                Return 800

            Case TiposQuantidadesPessoas.Ate2000
                Return 2000

            Case TiposQuantidadesPessoas.Ate3000
                Return 3000

            Case TiposQuantidadesPessoas.Ate5000
                Return 5000

            Case TiposQuantidadesPessoas.Ate15000
                Return 15000

            Case TiposQuantidadesPessoas.Ate20000
                Return 20000
        End Select
    End Function

End Class
