' Holds the state of one running session (connection string and database type, application folder,
' logged-in user, system kind, integration and meal-reservation data) and offers the services the
' rest of the program reaches through it. LerConfig and SalvarConfig read and write rows of the
' configs table. The feature checks, field-label lookup, special-flag setup and registration test
' all build on them. TestaRegistroSistema combines a weekly remote check, the pending-registration
' query and a web flag to decide whether the system counts as registered, and caches the answer
' that EhSistemaRegistrado returns. ExecutaBackup picks a backup method for each database type.
' Translation calls are passed to one translator object, whose application path is kept in step
' with CaminhoApp.
Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports Galnelia.DBA

Public Class Sessao
    ''' <summary>
    ''' Connection string exposed through ConexaoBancoDeDados and opened directly by the SQL Server
    ''' branch of ExecutaBackup.
    ''' </summary>
    Private meuConexaoBancoDeDados As String
    Private meuTipoBancoDeDados As TiposBancoDeDados
    Private meuCaminhoApp As String
    Private meustUsuario As New Usuarios.stuUSUARIOS
    Private meuNomeSistema As String
    Private meuTipoSistema As TiposSistema
    ''' <summary>
    ''' Cached result of the last TestaRegistroSistema run; it stays False until that method has run
    ''' at least once.
    ''' </summary>
    Private mSistemaRegistrado As Boolean
    Private meustIntegracao As New stuINTEGRACAO_CONFIG
    Private meustReserva As New ReservasRefeicoes.stuRESERVA_REF
    Private meuUsaRede As Boolean
    Private meuTituloAplicacao As String
    Private meuRodandoWeb As Boolean
    ''' <summary>
    ''' Owns the current language; Idioma and every Traduz* member forward to it, and the CaminhoApp
    ''' setter hands it the normalized folder.
    ''' </summary>
    Private meuTradutor As New Traducao.Traducao
    ''' <summary>
    ''' Filled by IniciaEspeciais from the classificacoes row described as TERCEIROS, only when the
    ''' matching special flag is on; otherwise it keeps 0 or its previous value.
    ''' </summary>
    Private meuIDCLassificacaoTerceiros As Integer
    Private meuNomeTabelaAcessos As String = "eventos_acessos"
    ''' <summary>
    ''' Public table whose columns are defined in the constructor; this class adds no rows to it.
    ''' </summary>
    Public dtPropagandas As DataTable

    Public Property IDClassificacaoTerceiros() As Integer
        Get
            Return meuIDCLassificacaoTerceiros
        End Get
        Set(ByVal value As Integer)
            meuIDCLassificacaoTerceiros = value
        End Set
    End Property

    Public Property NomeTabelaAcessos() As String
        Get
            Return meuNomeTabelaAcessos
        End Get
        Set(ByVal value As String)
            meuNomeTabelaAcessos = value
        End Set
    End Property

    Public Property RodandoWeb() As Boolean
        Get
            Return meuRodandoWeb
        End Get
        Set(ByVal value As Boolean)
            meuRodandoWeb = value
        End Set
    End Property


    Public Property TituloAplicacao() As String
        Get
            Return meuTituloAplicacao
        End Get
        Set(ByVal value As String)
            meuTituloAplicacao = value
        End Set
    End Property

    Public Property ExecutandoViaRede() As Boolean
        Get
            Return meuUsaRede
        End Get
        Set(ByVal value As Boolean)
            meuUsaRede = value
        End Set
    End Property

    Public Property DadosReservaRefeicoes() As ReservasRefeicoes.stuRESERVA_REF
        Get
            Return meustReserva
        End Get
        Set(ByVal value As ReservasRefeicoes.stuRESERVA_REF)
            meustReserva = value
        End Set
    End Property

    Public Property DadosIntegracao() As stuINTEGRACAO_CONFIG
        Get
            Return meustIntegracao
        End Get
        Set(ByVal Value As stuINTEGRACAO_CONFIG)
            meustIntegracao = Value
        End Set
    End Property

    Public Property TipoSistema() As TiposSistema
        Get
            Return meuTipoSistema
        End Get
        Set(ByVal Value As TiposSistema)
            meuTipoSistema = Value
        End Set
    End Property

    Public Property NomeSistema() As String
        Get
            Return meuNomeSistema
        End Get
        Set(ByVal Value As String)
            meuNomeSistema = Value
        End Set
    End Property

    Public Property TipoBancoDeDados() As TiposBancoDeDados
        Get
            Return meuTipoBancoDeDados
        End Get
        Set(ByVal Value As TiposBancoDeDados)
            meuTipoBancoDeDados = Value
        End Set
    End Property

    Public Property ConexaoBancoDeDados() As String
        Get
            Return meuConexaoBancoDeDados
        End Get
        Set(ByVal Value As String)
            meuConexaoBancoDeDados = Value
        End Set
    End Property

    Public Property DadosUsuario() As Usuarios.stuUSUARIOS
        Get
            Return meustUsuario
        End Get
        Set(ByVal Value As Usuarios.stuUSUARIOS)
            meustUsuario = Value
        End Set
    End Property

    ''' <summary>
    ''' No backing field here: the language is stored in the translator, so this property and the
    ''' translation calls always agree.
    ''' </summary>
    Public Property Idioma() As Idiomas
        Get
            Return meuTradutor.Idioma
        End Get
        Set(ByVal Value As Idiomas)
            meuTradutor.Idioma = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter appends a missing trailing backslash, e.g. "C:\App" becomes "C:\App\", so callers
    ''' can concatenate file names directly. Passing Nothing throws at EndsWith.
    ''' </summary>
    Public Property CaminhoApp() As String
        Get
            Return meuCaminhoApp
        End Get
        Set(ByVal value As String)
            If Not value.EndsWith("\") Then value = value & "\"
            meuTradutor.CaminhoApp = value
            meuCaminhoApp = value
        End Set
    End Property

    ''' <summary>
    ''' Only writes log entry 2 with the system name; the user and the other session fields are left
    ''' as they are.
    ''' </summary>
    Public Sub FazerLogout()
        GeraLog(Me, 2, "SISTEMA: " & meuNomeSistema)
    End Sub

    ''' <summary>
    ''' The match ignores case because both sides are uppercased, so "controlederefeitorio" finds
    ''' "ControleDeRefeitorio". An empty string comes back when AntiSQLIn rejects the name, when no
    ''' row matches, or when the value is NULL, so callers cannot tell a missing setting from an
    ''' empty one. If several rows match, the first one wins.
    ''' </summary>
    Public Function LerConfig(ByVal ConfigNome As String) As String
        Dim ConfigValor As String = String.Empty

        Dim Banco As IDBConnection = Cria_Database(Me) 'Cria o objeto IDBConnection

        If Banco.AntiSQLIn(ConfigNome) Then 'Anti SQL Injection
            Return String.Empty
        End If

        Banco.PreparaSelectComando("SELECT valor FROM configs WHERE ucase(nome) = @nome", 0)

        Banco.Insere_Parametro("@nome", ConfigNome.ToUpper, TiposCampos.Texto)

        Dim Resultado As DataTable = Banco.RetornaSelectComando

        If Not Resultado.Rows.Count = 0 Then
            If Not IsDBNull(Resultado.Rows.Item(0).Item(0)) Then
                ConfigValor = Resultado.Rows.Item(0).Item(0)
            End If
        End If

        Resultado.Dispose()

        Return ConfigValor
    End Function

    ''' <summary>
    ''' Inserts the setting or updates it in place. It returns silently when AntiSQLIn rejects
    ''' either the name or the value, and it writes log entry 3 with the name after the write.
    ''' </summary>
    Public Sub SalvarConfig(ByVal ConfigNome As String, ByVal ConfigValor As String)
        Dim Banco As IDBConnection = Cria_Database(Me) 'Cria o objeto IDBConnection

        If Banco.AntiSQLIn(ConfigNome) Or Banco.AntiSQLIn(ConfigValor) Then
            Exit Sub
        End If

        ' A second database object runs the existence lookup, so the update or insert being built
        ' on Banco is kept apart from this query.
        Dim BancoConsulta As IDBConnection = Cria_Database(Me)
        BancoConsulta.PreparaSelectComando("SELECT valor FROM configs WHERE ucase(nome) = @nome", 0)
        BancoConsulta.Insere_Parametro("@nome", ConfigNome.ToUpper, TiposCampos.Texto)
        Dim dtConfig As DataTable = BancoConsulta.RetornaSelectComando
        ' Uses the same uppercase comparison as LerConfig, so a setting is found regardless of how
        ' its name was cased.
        Dim ConfigExiste As Boolean = dtConfig.Rows.Count <> 0
        dtConfig.Dispose()

        If ConfigExiste Then
            Banco.Inicia_Update("configs")
            Banco.Insere_Where("nome", ConfigNome, TiposCampos.Texto, "=")
        Else
            Banco.Inicia_Insert("configs")
            Banco.Insere_Campo("nome", ConfigNome, TiposCampos.Texto)
        End If

        ' The value column is set in both branches, after the update condition or the name column
        ' has been added.
        Banco.Insere_Campo("valor", ConfigValor, TiposCampos.Texto)

        Banco.Atualiza()

        GeraLog(Me, 3, ConfigNome)
    End Sub

    ''' <summary>
    ''' True only when the stored text is exactly "True" (case-sensitive); "true", "1" or a missing
    ''' setting all give False.
    ''' </summary>
    Public Function UsaControleRefeitorio() As Boolean
        Dim strVALOR As String

        strVALOR = LerConfig("ControleDeRefeitorio")

        If strVALOR.Equals("True") Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Same rule as UsaControleRefeitorio: only the exact text "True" enables it.
    ''' </summary>
    Public Function UsaControleDeContaCorrente() As Boolean
        Dim strVALOR As String

        strVALOR = LerConfig("ControleDeContaCorrente")

        If strVALOR.Equals("True") Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Returns the cached flag without touching the database; call TestaRegistroSistema first or
    ''' this is always False.
    ''' </summary>
    Public Function EhSistemaRegistrado() As Boolean
        Return mSistemaRegistrado
    End Function

    ''' <summary>
    ''' Decides registration in four stages: a remote desregistration check at most every 7 days,
    ''' the pending-registration query, a web-only requirement, and, when the system is blocked, an
    ''' access counter in registro_sistema_config. The outcome is stored in mSistemaRegistrado and
    ''' also returned.
    ''' </summary>
    Public Function TestaRegistroSistema() As Boolean
        Dim Banco As IDBConnection = Cria_Database(Me) 'Cria o objeto IDBConnection
        Dim intQuantidadeAcessos As Integer
        Dim dtResults As New DataTable
        Dim blnBloquearSistema As Boolean
        Dim strCNPJ As String = ""

        ' The result of this query is not used.
        Banco.TemRegistros("select nome from configs", 1)

        Dim objServico As New ServicosOnline(Me)

        ' The setting is saved as ddMMyy (see the SalvarConfig call below) and reformatted as
        ' dd/MM/yy so IsDate can read it, e.g. "050324" becomes "05/03/24". If the value is
        ' shorter than six characters, Substring throws and the raw value is kept. An empty value
        ' then triggers a refresh, and anything IsDate rejects does too. Parsing follows the
        ' current culture.
        Dim strTDR_Config As String = LerConfig("TDR_Config")
        Try
            strTDR_Config = strTDR_Config.Substring(0, 2) & "/" _
                   & strTDR_Config.Substring(2, 2) & "/" _
                   & strTDR_Config.Substring(4, 2)
        Catch ex As Exception
        End Try
        Dim PrecisaAtualizarDados As Boolean
        If String.IsNullOrEmpty(strTDR_Config) Then
            PrecisaAtualizarDados = True
        Else
            If IsDate(strTDR_Config) Then
                ' Refreshes when 7 or more days have passed: a stored 01/03/24 checked on 08/03/24
                ' gives 7. A future date gives a negative span and skips the refresh.
                If Now.Date.Subtract(CDate(strTDR_Config)).TotalDays >= 7 Then
                    PrecisaAtualizarDados = True
                End If
            Else
                PrecisaAtualizarDados = True
            End If
        End If

        If PrecisaAtualizarDados Then
            Dim dtConfigs As DataTable

            ' The CNPJ comes from the first company ordered by id. A NULL cnpj is sent as an empty
            ' string. When the remote service answers True, registro_sistema is cleared with a
            ' delete that has no condition added.
            dtConfigs = Banco.RetornaTabela("select cnpj from empresas order by id", 1)

            If dtConfigs.Rows.Count <> 0 Then
                If Not IsDBNull(dtConfigs.Rows.Item(0).Item(0)) Then
                    strCNPJ = dtConfigs.Rows.Item(0).Item(0).ToString
                End If
                If objServico.VerificaTabelaDesregistro(strCNPJ) Then
                    Banco.Inicia_Delete("registro_sistema")
                    Banco.Atualiza()
                End If
            End If
            dtConfigs.Dispose()
            ' Today's date is saved even when there are no companies, so the next remote check
            ' waits another 7 days.
            SalvarConfig("TDR_Config", Now.ToString("ddMMyy"))
        End If

        Dim objRegistros As New RegistroSistema(Me)

        ' The system is blocked when the query does not report OK, or when it reports OK but
        ' returns pending rows, unless PermiteRodarEmRede allows running anyway.
        Dim nResult As RegistroSistema.SituacoesRegistro = objRegistros.RetornaRegistrosPendentes(dtResults)

        If nResult <> RegistroSistema.SituacoesRegistro.OK Then
            blnBloquearSistema = True
        Else
            If dtResults.Rows.Count <> 0 Then
                blnBloquearSistema = True
                If objRegistros.PermiteRodarEmRede Then blnBloquearSistema = False
            End If
        End If

        ' Web sessions also need a registro_sistema_config row with tipo_web set to true;
        ' BooleanSQL supplies the literal for the current database.
        If meuRodandoWeb Then
            If Not Banco.TemRegistros("SELECT tipo_web FROM registro_sistema_config where tipo_web = " & Banco.BooleanSQL(True), 0) Then
                blnBloquearSistema = True
            End If
        End If

        If blnBloquearSistema Then
            mSistemaRegistrado = False

            ' The counter is stored as digits followed by a space. A value ending in a space is
            ' parsed, and a parse failure leaves 0. A non-NULL value without the space is treated
            ' as 99. A missing row gets one inserted with NULL. Then the count is increased and
            ' written back with the space: "4 " gives "5 ", "99" gives "100 ", and a new or NULL
            ' row gives "1 ".
            dtResults = Banco.RetornaTabela("select acessos from registro_sistema_config", 0)

            If dtResults.Rows.Count <> 0 AndAlso Not IsDBNull(dtResults.Rows.Item(0).Item(0)) Then
                Dim Acesso As String
                Acesso = dtResults.Rows.Item(0).Item(0)
                If Acesso.EndsWith(" ") Then
                    Try
                        intQuantidadeAcessos = CInt(dtResults.Rows.Item(0).Item(0))
                    Catch ex As Exception

                    End Try
                Else
                    intQuantidadeAcessos = 99
                End If
            End If

            If dtResults.Rows.Count = 0 Then
                Banco.Inicia_Insert("registro_sistema_config")
                Banco.Insere_Campo("acessos", DBNull.Value, TiposCampos.Texto)
                Banco.Atualiza()
            End If

            dtResults.Dispose()

            intQuantidadeAcessos = intQuantidadeAcessos + 1

            ' The update has no condition, so it writes the counter to every row of
            ' registro_sistema_config.
            Banco.Inicia_Update("registro_sistema_config")
            Banco.Insere_Campo("acessos", intQuantidadeAcessos.ToString & " ", TiposCampos.Texto)
            Banco.Atualiza()
        Else
            mSistemaRegistrado = True
            If Not objRegistros.PermiteRodarEmRede Then
            End If
        End If
        Return mSistemaRegistrado
    End Function

    ''' <summary>
    ''' Returns an empty string on success or a message describing the failure. Database types not
    ''' handled below do nothing and also return an empty string.
    ''' </summary>
    Public Function ExecutaBackup(Caminho As String) As String
        Dim strCAMINHO As String = ""
        Dim strERRO As String = ""

        Try

            ' The folder is everything up to and including the last backslash: "D:\bk\base.bak"
            ' gives "D:\bk\". With no backslash, LastIndexOf gives -1, Substring(0, 0) yields "",
            ' and the folder check fails. A backslash only at index 0 also leaves the folder
            ' empty.
            Dim i As Integer = Caminho.LastIndexOf("\")

            If i <> 0 Then
                strCAMINHO = Caminho.Substring(0, i + 1)
            End If

            If Not System.IO.Directory.Exists(strCAMINHO) Or (strCAMINHO.Length = 0) Then
                strERRO = "Diretório informado para o arquivo de backup não existe"
                Return strERRO
            End If

            ' Database name, user, password and server come from conexao_db.ini in the application
            ' folder; the branches below rely on these values instead of the connection string.
            Dim Configuracao As ConexaoBancoDeDados.stuCONFIG_BANCO = New ConexaoBancoDeDados(Me).CarregaArquivo(CaminhoApp & "\conexao_db.ini")

            If Me.TipoBancoDeDados = TiposBancoDeDados.SQLServer Then
                Using sqlCon = New SqlConnection(Me.ConexaoBancoDeDados)
                    sqlCon.Open()

                    ' WITH INIT overwrites any backup sets already in the target file, and the
                    ' 600-second timeout allows for large databases.
                    Using cmd = New SqlCommand("BACKUP DATABASE @nomeBanco TO DISK = @caminho WITH INIT", sqlCon)
                        cmd.Parameters.AddWithValue("@nomeBanco", Configuracao.NomeBanco)
                        cmd.Parameters.AddWithValue("@caminho", Caminho)
                        cmd.CommandTimeout = 600
                        cmd.ExecuteNonQuery()
                    End Using

                    sqlCon.Close()
                End Using

            ElseIf Me.TipoBancoDeDados = TiposBancoDeDados.NativeOracle10 Or
                   Me.TipoBancoDeDados = TiposBancoDeDados.OracleMS Then
                Using myProcess = New Process()
                    ' Runs the Oracle exp utility with user/password@server and the target file,
                    ' and blocks until it exits.
                    myProcess.StartInfo = New ProcessStartInfo("exp", Configuracao.Usuario & "/" & Configuracao.Senha & "@" & Configuracao.NomeServidor & " file='" & Caminho & "'")
                    myProcess.Start()
                    myProcess.WaitForExit()
                    myProcess.Close()
                End Using

            ElseIf Me.TipoBancoDeDados = TiposBancoDeDados.FirebirdServer Then
                ' The returned folder is concatenated directly with the executable name, so it
                ' must end in a separator.
                Dim strFirebirdPath As String = RetornaCaminhoFB()

                If (File.Exists(strFirebirdPath & "nbackup.exe")) Then

                    Dim myProcess As New Process
                    Dim ops As String = "-u " & Configuracao.Usuario & " -p " & Configuracao.Senha & " "

                    ' nbackup -L locks the database file so it can be copied while in use, and -N
                    ' below unlocks it. The copy error is caught inside, so the unlock still runs
                    ' after a failed copy.
                    myProcess.StartInfo = New ProcessStartInfo(strFirebirdPath & "nbackup.exe", ops & "-l " & Configuracao.NomeBanco)
                    myProcess.Start()
                    myProcess.WaitForExit()

                    Try
                        FileCopy(Configuracao.NomeBanco, Caminho)
                    Catch ex As Exception
                        GravaErro(Me, ex)
                        strERRO = "Houve um erro inesperado durante a geração do arquivo de backup"
                    End Try

                    myProcess.StartInfo = New ProcessStartInfo(strFirebirdPath & "nbackup.exe", ops & "-n " & Configuracao.NomeBanco)
                    myProcess.Start()
                    myProcess.WaitForExit()

                    myProcess.Dispose()
                Else
                    strERRO = "Arquivo nbackup.exe não foi encontrado"
                End If

            ElseIf Me.TipoBancoDeDados = TiposBancoDeDados.SQLServerCE Then
                ' Refuses to replace an existing file and returns a translated message. Otherwise
                ' it compacts the database, then copies the file named by NomeServidor from the
                ' application folder; if that file does not exist, nothing is copied and no error
                ' is returned.
                If File.Exists(Caminho) Then
                    strERRO = TraduzPalavra("Já existe um arquivo com este nome nesta pasta")
                    Return strERRO
                End If
                Call clsSQLCE.CompactaBancoDados(Me.ConexaoBancoDeDados)
                If File.Exists(CaminhoApp & Configuracao.NomeServidor) Then File.Copy(CaminhoApp & Configuracao.NomeServidor, Caminho)
            End If
        Catch ex As Exception
            ' Any other failure is logged, and the same generic message is returned for every
            ' database type.
            GravaErro(Me, ex)
            strERRO = "Houve um erro inesperado durante a geração do arquivo de backup"
        End Try

        Return strERRO
    End Function

    ''' <summary>
    ''' A label saved under the given config key always wins. Otherwise a translated default exists
    ''' only for the three keys below, and any other key returns an empty string.
    ''' </summary>
    Public Function RetornaNomeCampo(ByVal ConfigNomeCampo As String, Optional ByVal Provisorio As String = "Nº Provisório") As String
        Dim strNOME As String = LerConfig(ConfigNomeCampo)

        If String.IsNullOrEmpty(strNOME) Then
            Select Case ConfigNomeCampo
                Case "CONFIG_Nome_Pessoas_NIdentificador"
                    strNOME = TraduzPalavra("Nº Identificador")
                Case "CONFIG_Nome_Pessoas_NFolha"
                    ' The folio label depends on the running system: one text for the club
                    ' systems, another for the gym systems, and a general one otherwise.
                    If TipoSistema = TiposSistema.ClubeNet OrElse TipoSistema = TiposSistema.ModuloConsumoClubeNet Then
                        strNOME = TraduzPalavra("Nº Título")
                    ElseIf TipoSistema = TiposSistema.AcademiaNet OrElse
                        TipoSistema = TiposSistema.ModuloConsumoAcademiaNet OrElse
                        TipoSistema = TiposSistema.ModuloConsultasAcademiaNet Then
                        strNOME = TraduzPalavra("Nº Ficha")
                    Else
                        strNOME = TraduzPalavra("Nº Folha")
                    End If
                Case "CONFIG_Nome_Pessoas_NProvisorio"
                    strNOME = TraduzPalavra(Provisorio)
                    ' This special flag replaces the translated provisional label with a fixed
                    ' text that is not translated.
                    If ESPECIAL_PROC_SP Then
                        strNOME = "CID"
                    End If
            End Select
        End If

        Return strNOME
    End Function

    ''' <summary>
    ''' Each flag is true when the uppercased Config_Especial value contains its token and false
    ''' otherwise, so calling this again resets flags that were removed. Matching is by substring,
    ''' so one value can hold several tokens, e.g. "GPR_ATLAS;UFES" turns on two flags.
    ''' </summary>
    Public Sub IniciaEspeciais()
        Dim strCONFIG_ESPECIAL As String = LerConfig("Config_Especial")

        If strCONFIG_ESPECIAL.ToUpper.Contains("ANEEL") Then
            ESPECIAL_ANEEL = True
        Else
            ESPECIAL_ANEEL = False
        End If

        If strCONFIG_ESPECIAL.ToUpper.Contains("LABORINFO_FIRJAN") Then
            ESPECIAL_LABORINFO_FIRJAN = True
        Else
            ESPECIAL_LABORINFO_FIRJAN = False
        End If

        If strCONFIG_ESPECIAL.ToUpper.Contains("PROC_SP") Then
            ESPECIAL_PROC_SP = True
        Else
            ESPECIAL_PROC_SP = False
        End If

        If strCONFIG_ESPECIAL.ToUpper.Contains("MULTICARD_VIVALLE") Then
            ESPECIAL_MULTICARD_VIVALLE = True
        Else
            ESPECIAL_MULTICARD_VIVALLE = False
        End If

        If strCONFIG_ESPECIAL.ToUpper.Contains("CONECTA_LIBERACAO") Then
            ESPECIAL_CONECTA_LIBERACAO = True
        Else
            ESPECIAL_CONECTA_LIBERACAO = False
        End If


        If strCONFIG_ESPECIAL.ToUpper.Contains("UNESP") Then
            ESPECIAL_CF_BRASIL_UNESP = True
        Else
            ESPECIAL_CF_BRASIL_UNESP = False
        End If

        If strCONFIG_ESPECIAL.ToUpper.Contains("GPR_ATLAS") Then
            ESPECIAL_GPR_ATLAS = True
        Else
            ESPECIAL_GPR_ATLAS = False
        End If

        If strCONFIG_ESPECIAL.ToUpper.Contains("TRESP") Then
            ESPECIAL_TRESP = True
        Else
            ESPECIAL_TRESP = False
        End If

        If strCONFIG_ESPECIAL.ToUpper.Contains("UFES") Then
            ESPECIAL_UFES = True
        Else
            ESPECIAL_UFES = False
        End If

        If strCONFIG_ESPECIAL.ToUpper.Contains("MILLENIUM_DELL") Then
            ESPECIAL_MILLENIUM_DELL = True
        Else
            ESPECIAL_MILLENIUM_DELL = False
        End If

        If strCONFIG_ESPECIAL.ToUpper.Contains("MILLENIUM_ZERO_HORA") Then
            ESPECIAL_MILLENIUM_ZERO_HORA = True
        Else
            ESPECIAL_MILLENIUM_ZERO_HORA = False
        End If

        If strCONFIG_ESPECIAL.ToUpper.Contains("GPR_ALPHAVILLE") Then
            ESPECIAL_GPR_ALPHAVILLE = True
        Else
            ESPECIAL_GPR_ALPHAVILLE = False
        End If

        If strCONFIG_ESPECIAL.ToUpper.Contains("SMARTPOINT_FLASH") Then
            ESPECIAL_SMARTPOINT_FLASH = True
        Else
            ESPECIAL_SMARTPOINT_FLASH = False
        End If

        ESPECIAL_SUBSEA7 = strCONFIG_ESPECIAL.ToUpper.Contains("SUBSEA7")
        ESPECIAL_ELECTROLUX = strCONFIG_ESPECIAL.ToUpper.Contains("ELECTROLUX")
        ' When this flag is on, the classification id is looked up by description. If no row is
        ' found, IDClassificacaoTerceiros keeps its current value.
        If ESPECIAL_ELECTROLUX Then
            Dim dtdata As New DataTable
            Dim objConsultas As New Consultas(Me)
            dtdata = objConsultas.RetornaTabela("SELECT id FROM classificacoes WHERE UPPER(descricao) = 'TERCEIROS'", 0, False)

            If dtdata.Rows.Count > 0 Then
                IDClassificacaoTerceiros = CInt(dtdata.Rows.Item(0).Item("id"))
            End If
        End If

        ESPECIAL_MASTERSP_RAI = strCONFIG_ESPECIAL.ToUpper.Contains("MASTERSP_RAI")

        Dim sCon As New Consultas(Me)
        ' Expects registro_sistema_config to have at least one row with a non-NULL mini_acesso.
        ' With no row, Rows.Item(0) throws, and with a NULL value, CBool throws.
        Dim dtTabela As DataTable = sCon.RetornaTabela("SELECT mini_acesso FROM registro_sistema_config", 0, False)
        UsaMiniAcesso = CBool(dtTabela.Rows.Item(0).Item("mini_acesso"))
        dtTabela.Dispose()

    End Sub

    ''' <summary>
    ''' Maps the current language to the name of the report localization file. Languages not listed
    ''' return an empty string.
    ''' </summary>
    Public Function RetornaArquivoIdiomaStimulsoft() As String
        Select Case Idioma
            Case Idiomas.Portugues
                Return "Stimulsoft.Localization.xml"
            Case Idiomas.Ingles
                Return "en.xml"
            Case Idiomas.Espanhol
                Return "es.xml"
            Case Else
                Return String.Empty
        End Select
    End Function

    Function TraduzPalavra(ByVal xPALAVRA As String, Optional ByVal PrimeiraLetraMaiuscula As Boolean = False,
                           Optional ByVal xCASE As Boolean = False) As String
        Return meuTradutor.TraduzPalavra(xPALAVRA, PrimeiraLetraMaiuscula, xCASE)
    End Function

    Sub TraduzTela(ByRef Form As System.Windows.Forms.Form, Optional ByRef ToolTip As System.Windows.Forms.ToolTip = Nothing,
                   Optional ByVal PrimeiraLetraMaiuscula As Boolean = False, Optional ByVal xCASE As Boolean = False)
        meuTradutor.TraduzTela(Form, ToolTip, PrimeiraLetraMaiuscula, xCASE)
    End Sub

    Sub TraduzGrid(ByVal dgv As System.Windows.Forms.DataGridView, Optional ByVal PrimeiraLetraMaiuscula As Boolean = False)
        meuTradutor.TraduzGrid(dgv, PrimeiraLetraMaiuscula)
    End Sub

    Sub LerArquivoIdioma()
        meuTradutor.LerArquivoIdioma()
    End Sub

    ''' <summary>
    ''' Defines the columns of dtPropagandas (id, tela, texto, cor_rgb, imagem, link); the table
    ''' starts empty.
    ''' </summary>
    Public Sub New()
        Dim dtcTemp As DataColumnCollection
        dtPropagandas = New DataTable("ListaPropagandas")
        dtcTemp = dtPropagandas.Columns
        dtcTemp.Add("id", GetType(Integer))
        dtcTemp.Add("tela", GetType(Integer))
        dtcTemp.Add("texto", GetType(String))
        dtcTemp.Add("cor_rgb", GetType(Integer))
        dtcTemp.Add("imagem", GetType(String))
        dtcTemp.Add("link", GetType(String))
    End Sub

End Class
