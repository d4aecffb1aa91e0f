' Keeps equipment-model records in the equipamentos_modelos table: inserting, updating, deleting,
' loading one by ID, and finding an ID from a brand and model pair. Each public method gets its
' IDBConnection from Cria_Database with the session given to the constructor. IncluirModelo and
' AlterarModelo first run Checa_Dados, which returns the first failing ResultadoGravacaoModelo
' code. IncluirModelo then rejects a repeated marca/modelo pair and takes its ID from
' RetornaIDModeloNovo. LocalizarModelo fills a stuMODELO through LoadData, and ExcluirModelo
' refuses while rows in equipamentos still point at the model through their tipo column;
' exceptions reach the caller unchanged.
Imports Galnelia.DBA

Public Class EquipamentosModelos

#Region "Defs"

    ''' <summary>
    ''' Session kept from the constructor; every method builds its connection from it, and
    ''' Checa_Dados and ExcluirModelo read the logged-in user from its DadosUsuario, where an ID of
    ''' 0 is taken as no user.
    ''' </summary>
    Dim minhaSESSAO As Sessao

#Region "Enums"

    ''' <summary>
    ''' Outcomes of IncluirModelo and AlterarModelo. Checa_Dados yields the validation codes and OK;
    ''' ModeloJaExistente comes only from IncluirModelo and RegistroNaoEncontrado only from
    ''' AlterarModelo.
    ''' </summary>
    Public Enum ResultadoGravacaoModelo As Byte
        OK = 0
        MarcaVazia = 1
        MarcaCaracsInvalidos = 2
        ModeloVazio = 3
        ModeloJaExistente = 4
        ModeloCaracsInvalidos = 5
        PalavraSaidaCaracsInvalidos = 6
        FormatoDataCarcsInvalidos = 7
        ProgramaConfiguracoesCaracsInvalidos = 8
        ProgramaDigitaisCaracsInvalidos = 9
        ProgramaEnvioCaracsInvalidos = 10
        ProgramaColetaCaracsInvalidos = 11
        NomeJanelaColetaCaracsInvalidos = 12
        NomeArquivoColetaCaracsInvalidos = 13
        RegistroNaoEncontrado = 14
        UsuarioNaoEncontrado = 15
    End Enum

    ''' <summary>
    ''' Outcomes of ExcluirModelo; the numbering is independent of ResultadoGravacaoModelo, so
    ''' RegistroNaoEncontrado is 2 here but 14 there.
    ''' </summary>
    Public Enum ResultadoExclusaoModelo As Byte
        OK = 0
        RegistrosEmEquipamentos = 1
        RegistroNaoEncontrado = 2
        UsuarioNaoEncontrado = 3
    End Enum

#End Region


#End Region

#Region "Estruturas Públicas"

    ''' <summary>
    ''' One row of equipamentos_modelos. Each Inicio/Tamanho pair is written to the matching
    ''' rec_*_ini and rec_*_tam columns; MatriculaInicio and MatricualTamanho go to rec_cracha_ini
    ''' and rec_cracha_tam.
    ''' </summary>
    Public Structure stuMODELO
        Dim ID As Integer
        Dim Marca As String
        Dim Modelo As String
        Dim ProgramaConfiguracao As String
        Dim ProgramaDigitais As String
        Dim ProgramaEnvio As String
        Dim ProgramaColeta As String
        Dim NomeJanelaColeta As String
        Dim BuscaDiretorio As Boolean
        Dim UsarDigitais As Boolean
        Dim NomeArquivoColeta As String
        Dim MatriculaInicio As Integer
        Dim MatricualTamanho As Integer

        Dim DataInicio As Integer
        Dim DataTamanho As Integer
        Dim HoraInicio As Integer
        Dim HoraTamanho As Integer
        Dim EquipamentoIncio As Integer
        Dim EquipamentoTamanho As Integer
        Dim SentidoInicio As Integer
        Dim SentidoTamanho As Integer

        Dim FuncaoInicio As Integer
        Dim FuncaoTamanho As Integer

        Dim DataFormato As String
        Dim PalavraSaida As String
    End Structure

#End Region

#Region "Construtor"

    ''' <summary>
    ''' Every later database call depends on the session stored here, so an instance cannot work
    ''' without it.
    ''' </summary>
    Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

#End Region

#Region "Métodos Públicos"

    ''' <summary>
    ''' Adiciona um novo modelo de equipamento
    ''' </summary>
    ''' <param name="DadosModelo">Estrutura que contem os dados do modelo a ser incluido</param>
    ''' <returns>Retorna se a inclusao foi feita com sucesso ou falhou</returns>
    Public Function IncluirModelo(ByVal DadosModelo As stuMODELO) As ResultadoGravacaoModelo

        Try

            ' Validation runs before the duplicate query, so a marca or modelo that AntiSQLIn
            ' flags returns its code and is never placed into the SELECT text.
            Dim xDataBase As IDBConnection = Cria_Database(minhaSESSAO)
            Dim xRet As ResultadoGravacaoModelo = Checa_Dados(DadosModelo, xDataBase)

            If xRet <> ResultadoGravacaoModelo.OK Then Return xRet

            ' An existing row with the same marca and modelo returns ModeloJaExistente before any
            ' ID is allocated or anything is written.
            If xDataBase.TemRegistros("SELECT ID FROM equipamentos_modelos WHERE marca = '" & DadosModelo.Marca & "' AND modelo = '" & DadosModelo.Modelo & "'", 0) Then
                Return ResultadoGravacaoModelo.ModeloJaExistente
            End If

            ' The new ID comes from a separate query made before the insert. DadosModelo is ByVal,
            ' so this ID goes into the local copy only and the caller never receives it.
            DadosModelo.ID = RetornaIDModeloNovo()

            ' Inicia_Insert opens a pending insert, each Insere_Campo adds one column with its
            ' value and type, and Atualiza runs it. All fields have to be added between those two
            ' calls.
            xDataBase.Inicia_Insert("equipamentos_modelos")

            xDataBase.Insere_Campo("id", DadosModelo.ID, TiposCampos.Inteiro)
            xDataBase.Insere_Campo("marca", DadosModelo.Marca, TiposCampos.Texto)
            xDataBase.Insere_Campo("modelo", DadosModelo.Modelo, TiposCampos.Texto)
            xDataBase.Insere_Campo("prg_configuracao", DadosModelo.ProgramaConfiguracao, TiposCampos.Texto)
            xDataBase.Insere_Campo("prg_man_digitais", DadosModelo.ProgramaDigitais, TiposCampos.Texto)
            xDataBase.Insere_Campo("prg_env_dados", DadosModelo.ProgramaEnvio, TiposCampos.Texto)
            xDataBase.Insere_Campo("prg_rec_dados", DadosModelo.ProgramaColeta, TiposCampos.Texto)
            xDataBase.Insere_Campo("prg_nome_janela_rec_dados", DadosModelo.NomeJanelaColeta, TiposCampos.Texto)
            xDataBase.Insere_Campo("buscar_diretorio_sistema", DadosModelo.BuscaDiretorio, TiposCampos.Logico)
            xDataBase.Insere_Campo("rec_nome_arquivo", DadosModelo.NomeArquivoColeta, TiposCampos.Texto)
            xDataBase.Insere_Campo("rec_cracha_ini", DadosModelo.MatriculaInicio, TiposCampos.Inteiro)
            xDataBase.Insere_Campo("rec_cracha_tam", DadosModelo.MatricualTamanho, TiposCampos.Inteiro)
            xDataBase.Insere_Campo("rec_data_ini", DadosModelo.DataInicio, TiposCampos.Inteiro)
            xDataBase.Insere_Campo("rec_data_tam", DadosModelo.DataTamanho, TiposCampos.Inteiro)
            xDataBase.Insere_Campo("rec_hora_ini", DadosModelo.HoraInicio, TiposCampos.Inteiro)
            xDataBase.Insere_Campo("rec_hora_tam", DadosModelo.HoraTamanho, TiposCampos.Inteiro)
            xDataBase.Insere_Campo("rec_equip_ini", DadosModelo.EquipamentoIncio, TiposCampos.Inteiro)
            xDataBase.Insere_Campo("rec_equip_tam", DadosModelo.EquipamentoTamanho, TiposCampos.Inteiro)
            xDataBase.Insere_Campo("rec_sentido_ini", DadosModelo.SentidoInicio, TiposCampos.Inteiro)
            xDataBase.Insere_Campo("rec_sentido_tam", DadosModelo.SentidoTamanho, TiposCampos.Inteiro)
            xDataBase.Insere_Campo("rec_sentido_palavra_sai", DadosModelo.PalavraSaida, TiposCampos.Texto)
            xDataBase.Insere_Campo("rec_funcao_ini", DadosModelo.FuncaoInicio, TiposCampos.Inteiro)
            xDataBase.Insere_Campo("rec_funcao_tam", DadosModelo.FuncaoTamanho, TiposCampos.Inteiro)
            xDataBase.Insere_Campo("formato_data", DadosModelo.DataFormato, TiposCampos.Texto)
            xDataBase.Insere_Campo("usa_digitais", DadosModelo.UsarDigitais, TiposCampos.Logico)

            ' The value Atualiza returns is not checked here, so OK is reported whenever no
            ' exception is raised.
            xDataBase.Atualiza()

            Return ResultadoGravacaoModelo.OK

        Catch ex As Exception

            ' Rethrows the exception with its original stack; the Try block adds no handling of
            ' its own.
            Throw

        End Try

    End Function

    ''' <summary>
    ''' Altera um modelo de equipamento
    ''' </summary>
    ''' <param name="DadosModelo">Estrutura de dados com os dados do equipamento</param>
    ''' <returns>Retorna se a alteração foi feita com sucesso ou não</returns>
    Public Function AlterarModelo(ByVal ModeloID As Integer, ByVal DadosModelo As stuMODELO) As ResultadoGravacaoModelo

        Try

            Dim xDados As stuMODELO = Nothing

            Dim xDataBase As IDBConnection = Cria_Database(minhaSESSAO)
            ' Fields are validated before the row is looked up, so bad input for a missing ID
            ' reports the validation code and not RegistroNaoEncontrado. No marca/modelo
            ' uniqueness query is made on this path.
            Dim xRet As ResultadoGravacaoModelo = Checa_Dados(DadosModelo, xDataBase)

            If xRet <> ResultadoGravacaoModelo.OK Then Return xRet

            ' A missing ID sets RegistroNaoEncontrado, which skips the update block and is
            ' returned as is.
            If Not xDataBase.TemRegistros("SELECT ID FROM equipamentos_modelos WHERE ID = " & ModeloID, 0) Then xRet = ResultadoGravacaoModelo.RegistroNaoEncontrado
            If xRet = ResultadoGravacaoModelo.OK Then

                ' Every column except id is written, so a field left at its structure default
                ' replaces the stored value with that default.
                xDataBase.Inicia_Update("equipamentos_modelos")

                xDataBase.Insere_Campo("marca", DadosModelo.Marca, TiposCampos.Texto)
                xDataBase.Insere_Campo("modelo", DadosModelo.Modelo, TiposCampos.Texto)
                xDataBase.Insere_Campo("prg_configuracao", DadosModelo.ProgramaConfiguracao, TiposCampos.Texto)
                xDataBase.Insere_Campo("prg_man_digitais", DadosModelo.ProgramaDigitais, TiposCampos.Texto)
                xDataBase.Insere_Campo("prg_env_dados", DadosModelo.ProgramaEnvio, TiposCampos.Texto)
                xDataBase.Insere_Campo("prg_rec_dados", DadosModelo.ProgramaColeta, TiposCampos.Texto)
                xDataBase.Insere_Campo("prg_nome_janela_rec_dados", DadosModelo.NomeJanelaColeta, TiposCampos.Texto)
                xDataBase.Insere_Campo("buscar_diretorio_sistema", DadosModelo.BuscaDiretorio, TiposCampos.Logico)
                xDataBase.Insere_Campo("rec_nome_arquivo", DadosModelo.NomeArquivoColeta, TiposCampos.Texto)
                xDataBase.Insere_Campo("rec_cracha_ini", DadosModelo.MatriculaInicio, TiposCampos.Inteiro)
                xDataBase.Insere_Campo("rec_cracha_tam", DadosModelo.MatricualTamanho, TiposCampos.Inteiro)
                xDataBase.Insere_Campo("rec_data_ini", DadosModelo.DataInicio, TiposCampos.Inteiro)
                xDataBase.Insere_Campo("rec_data_tam", DadosModelo.DataTamanho, TiposCampos.Inteiro)
                xDataBase.Insere_Campo("rec_hora_ini", DadosModelo.HoraInicio, TiposCampos.Inteiro)
                xDataBase.Insere_Campo("rec_hora_tam", DadosModelo.HoraTamanho, TiposCampos.Inteiro)
                xDataBase.Insere_Campo("rec_equip_ini", DadosModelo.EquipamentoIncio, TiposCampos.Inteiro)
                xDataBase.Insere_Campo("rec_equip_tam", DadosModelo.EquipamentoTamanho, TiposCampos.Inteiro)
                xDataBase.Insere_Campo("rec_sentido_ini", DadosModelo.SentidoInicio, TiposCampos.Inteiro)
                xDataBase.Insere_Campo("rec_sentido_tam", DadosModelo.SentidoTamanho, TiposCampos.Inteiro)
                xDataBase.Insere_Campo("rec_sentido_palavra_sai", DadosModelo.PalavraSaida, TiposCampos.Texto)
                xDataBase.Insere_Campo("rec_funcao_ini", DadosModelo.FuncaoInicio, TiposCampos.Inteiro)
                xDataBase.Insere_Campo("rec_funcao_tam", DadosModelo.FuncaoTamanho, TiposCampos.Inteiro)
                xDataBase.Insere_Campo("formato_data", DadosModelo.DataFormato, TiposCampos.Texto)
                xDataBase.Insere_Campo("usa_digitais", DadosModelo.UsarDigitais, TiposCampos.Logico)

                ' The WHERE clause uses ModeloID, so the row's id stays the same whatever
                ' DadosModelo.ID holds.
                xDataBase.Insere_Where("id", ModeloID, TiposCampos.Inteiro, "=")

                xDataBase.Atualiza()
                ' xRet is already OK at this point; the assignment leaves the result unchanged.
                xRet = ResultadoGravacaoModelo.OK

            End If

            Return xRet
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Exclui um modelo de Equipamento
    ''' </summary>
    ''' <param name="ModeloID">ID do modelo a ser excluido</param>
    ''' <returns>Retorna se foi possivel excluir o modelo ou se existe algum erro</returns>
    Public Function ExcluirModelo(ByVal ModeloID As Integer) As ResultadoExclusaoModelo

        Try

            ' Receives the number of rows that Atualiza reports for the DELETE.
            Dim xRet As Integer

            Dim xDataBase As IDBConnection = Cria_Database(minhaSESSAO)
            Dim xDadoUsuario As Usuarios.stuUSUARIOS = minhaSESSAO.DadosUsuario

            ' A logged-in user is required, and this check runs before the reference check, so a
            ' call with no user gets UsuarioNaoEncontrado even for a model that is in use.
            If xDadoUsuario.ID = 0 Then Return ResultadoExclusaoModelo.UsuarioNaoEncontrado

            ' Any equipamentos row whose tipo equals ModeloID blocks the delete with
            ' RegistrosEmEquipamentos, and nothing is removed.
            If xDataBase.TemRegistros("select id from equipamentos where tipo = " & ModeloID, 0) Then Return ResultadoExclusaoModelo.RegistrosEmEquipamentos

            xDataBase.Inicia_Delete("equipamentos_modelos")
            xDataBase.Insere_Where("id", ModeloID, TiposCampos.Inteiro, "=")
            xRet = xDataBase.Atualiza()

            ' Zero affected rows means no model had this ID. For example, deleting ID 999 when it
            ' does not exist returns RegistroNaoEncontrado and not OK.
            If xRet = 0 Then Return ResultadoExclusaoModelo.RegistroNaoEncontrado
            Return ResultadoExclusaoModelo.OK

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Localiza um modelo de equipamento
    ''' </summary>
    ''' <param name="ModeloID">ID do modelo a ser localizado</param>
    ''' <param name="DadosModelo">Estrutura de campos onde será retornado os dados do modelo</param>
    ''' <returns>Retorna se o modelo existe ou nao</returns>
    Public Function LocalizarModelo(ByVal ModeloID As Integer, ByRef DadosModelo As stuMODELO) As Boolean

        Try

            Dim xDataBase As IDBConnection = Cria_Database(minhaSESSAO)
            ' SELECT * brings back every column, so LoadData can read each one by name.
            Dim xDT As DataTable = xDataBase.RetornaTabela("SELECT * FROM equipamentos_modelos WHERE ID = " & ModeloID, 0)

            ' On no match, False is returned and DadosModelo is left as the caller passed it. On a
            ' match, only the first row is copied.
            If xDT.Rows.Count <> 0 Then

                LoadData(xDT, DadosModelo)
                xDT.Dispose()

                Return True

            Else

                Return False

            End If

        Catch ex As Exception

            Throw

        End Try

    End Function

    ''' <summary>
    ''' Returns 0 both when no row matches and when AntiSQLIn flags either argument, so callers must
    ''' treat 0 as "no ID" and cannot tell those two cases apart. Nothing is trimmed, so the strings
    ''' must match the stored values exactly.
    ''' </summary>
    Public Function RetornaID(Marca As String, Modelo As String) As Integer

        Dim xRet As Integer = 0

        Dim xDataBase As IDBConnection = Cria_Database(minhaSESSAO)
        If xDataBase.AntiSQLIn(Marca) = True Then Return 0
        If xDataBase.AntiSQLIn(Modelo) = True Then Return 0

        Dim xDT As DataTable = xDataBase.RetornaTabela("SELECT ID FROM equipamentos_modelos WHERE marca = '" & Marca & "' and modelo = '" & Modelo & "'", 0)

        ' Takes the first column of the first row. If several rows share the pair, whichever the
        ' database returns first is used.
        If xDT.Rows.Count <> 0 Then xRet = CInt(xDT.Rows(0).Item(0))
        xDT.Dispose()

        Return xRet

    End Function

#End Region

#Region "Métodos Privados"

    ''' <summary>
    ''' Reads row 0 only, so the caller must make sure the table has at least one row. id, marca,
    ''' modelo, buscar_diretorio_sistema and usa_digitais are converted with no DBNull check, so a
    ''' NULL in any of them raises an InvalidCastException. Other text columns turn NULL into "" and
    ''' integer columns turn NULL into 0.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuMODELO)

        With xDT

            Data.ID = CInt(.Rows(0)("id"))
            Data.Marca = CStr(.Rows(0)("marca"))
            Data.Modelo = CStr(.Rows(0)("modelo"))

            If IsDBNull(.Rows(0)("prg_configuracao")) Then
                Data.ProgramaConfiguracao = ""
            Else
                Data.ProgramaConfiguracao = CStr(.Rows(0)("prg_configuracao"))
            End If

            If IsDBNull(.Rows(0)("prg_man_digitais")) Then
                Data.ProgramaDigitais = ""
            Else
                Data.ProgramaDigitais = CStr(.Rows(0)("prg_man_digitais"))
            End If

            If IsDBNull(.Rows(0)("prg_env_dados")) Then
                Data.ProgramaEnvio = ""
            Else
                Data.ProgramaEnvio = CStr(.Rows(0)("prg_env_dados"))
            End If

            If IsDBNull(.Rows(0)("prg_rec_dados")) Then
                Data.ProgramaColeta = ""
            Else
                Data.ProgramaColeta = CStr(.Rows(0)("prg_rec_dados"))
            End If

            If IsDBNull(.Rows(0)("prg_nome_janela_rec_dados")) Then
                Data.NomeJanelaColeta = ""
            Else
                Data.NomeJanelaColeta = CStr(.Rows(0)("prg_nome_janela_rec_dados"))
            End If

            ' CBool takes either a boolean or a numeric column value; any nonzero number gives
            ' True.
            Data.BuscaDiretorio = CBool(.Rows(0)("buscar_diretorio_sistema"))

            If IsDBNull(.Rows(0)("rec_nome_arquivo")) Then
                Data.NomeArquivoColeta = ""
            Else
                Data.NomeArquivoColeta = CStr(.Rows(0)("rec_nome_arquivo"))
            End If

            If IsDBNull(.Rows(0)("rec_cracha_ini")) Then
                Data.MatriculaInicio = 0
            Else
                Data.MatriculaInicio = CInt(.Rows(0)("rec_cracha_ini"))
            End If

            If IsDBNull(.Rows(0)("rec_cracha_tam")) Then
                Data.MatricualTamanho = 0
            Else
                Data.MatricualTamanho = CInt(.Rows(0)("rec_cracha_tam"))
            End If

            If IsDBNull(.Rows(0)("rec_data_ini")) Then
                Data.DataInicio = 0
            Else
                Data.DataInicio = CInt(.Rows(0)("rec_data_ini"))
            End If

            If IsDBNull(.Rows(0)("rec_data_tam")) Then
                Data.DataTamanho = 0
            Else
                Data.DataTamanho = CInt(.Rows(0)("rec_data_tam"))
            End If

            If IsDBNull(.Rows(0)("rec_hora_ini")) Then
                Data.HoraInicio = 0
            Else
                Data.HoraInicio = CInt(.Rows(0)("rec_hora_ini"))
            End If

            If IsDBNull(.Rows(0)("rec_hora_tam")) Then
                Data.HoraTamanho = 0
            Else
                Data.HoraTamanho = CInt(.Rows(0)("rec_hora_tam"))
            End If

            If IsDBNull(.Rows(0)("rec_equip_ini")) Then
                Data.EquipamentoIncio = 0
            Else
                Data.EquipamentoIncio = CInt(.Rows(0)("rec_equip_ini"))
            End If

            If IsDBNull(.Rows(0)("rec_equip_tam")) Then
                Data.EquipamentoTamanho = 0
            Else
                Data.EquipamentoTamanho = CInt(.Rows(0)("rec_equip_tam"))
            End If

            If IsDBNull(.Rows(0)("rec_sentido_ini")) Then
                Data.SentidoInicio = 0
            Else
                Data.SentidoInicio = CInt(.Rows(0)("rec_sentido_ini"))
            End If

            If IsDBNull(.Rows(0)("rec_sentido_tam")) Then
                Data.SentidoTamanho = 0
            Else
                Data.SentidoTamanho = CInt(.Rows(0)("rec_sentido_tam"))
            End If

            If IsDBNull(.Rows(0)("rec_sentido_palavra_sai")) Then
                Data.PalavraSaida = ""
            Else
                Data.PalavraSaida = CStr(.Rows(0)("rec_sentido_palavra_sai"))
            End If

            If IsDBNull(.Rows(0)("rec_funcao_ini")) Then
                Data.FuncaoInicio = 0
            Else
                Data.FuncaoInicio = CInt(.Rows(0)("rec_funcao_ini"))
            End If

            If IsDBNull(.Rows(0)("rec_funcao_tam")) Then
                Data.FuncaoTamanho = 0
            Else
                Data.FuncaoTamanho = CInt(.Rows(0)("rec_funcao_tam"))
            End If

            If IsDBNull(.Rows(0)("formato_data")) Then
                Data.DataFormato = ""
            Else
                Data.DataFormato = CStr(.Rows(0)("formato_data"))
            End If

            Data.UsarDigitais = CBool(.Rows(0)("usa_digitais"))

        End With

    End Sub

    ''' <summary>
    ''' The order of the checks decides which code comes back when several fields are bad: Modelo
    ''' empty, Modelo flagged, Marca empty, Marca flagged, no user, then the optional text fields in
    ''' the order listed. For example, an empty Modelo together with an empty Marca returns
    ''' ModeloVazio. Neither parameter is changed even though both are ByRef.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosModelos As stuMODELO, ByRef xDB As IDBConnection) As ResultadoGravacaoModelo

        Dim xResultado As Integer

        ' Checa o Modelo
        If String.IsNullOrEmpty(DadosModelos.Modelo) OrElse DadosModelos.Modelo.Trim.Equals("") Then xResultado = 1 Else xResultado = 0
        ' A value made only of spaces counts as empty: "   ".Trim gives "", the flag becomes 1,
        ' and ModeloVazio is returned.
        If xResultado <> 0 Then Return ResultadoGravacaoModelo.ModeloVazio

        If xDB.AntiSQLIn(DadosModelos.Modelo) Then Return ResultadoGravacaoModelo.ModeloCaracsInvalidos

        ' Checa a Marca
        If String.IsNullOrEmpty(DadosModelos.Marca) OrElse DadosModelos.Marca.Trim.Equals("") Then xResultado = 1 Else xResultado = 0
        If xResultado <> 0 Then Return ResultadoGravacaoModelo.MarcaVazia
        If xDB.AntiSQLIn(DadosModelos.Marca) Then Return ResultadoGravacaoModelo.MarcaCaracsInvalidos

        Dim xUsuarioLogado As Usuarios.stuUSUARIOS = minhaSESSAO.DadosUsuario
        ' The user check comes after the Marca and Modelo checks, so a call with no user and a
        ' blank Modelo reports ModeloVazio.
        If xUsuarioLogado.ID = 0 Then Return ResultadoGravacaoModelo.UsuarioNaoEncontrado

        ' The remaining text fields may be empty; each is checked only with AntiSQLIn, and the
        ' first one flagged decides the code.
        If xDB.AntiSQLIn(DadosModelos.PalavraSaida) Then Return ResultadoGravacaoModelo.PalavraSaidaCaracsInvalidos
        If xDB.AntiSQLIn(DadosModelos.DataFormato) Then Return ResultadoGravacaoModelo.FormatoDataCarcsInvalidos
        If xDB.AntiSQLIn(DadosModelos.ProgramaConfiguracao) Then Return ResultadoGravacaoModelo.ProgramaConfiguracoesCaracsInvalidos
        If xDB.AntiSQLIn(DadosModelos.ProgramaDigitais) Then Return ResultadoGravacaoModelo.ProgramaDigitaisCaracsInvalidos
        If xDB.AntiSQLIn(DadosModelos.ProgramaEnvio) Then Return ResultadoGravacaoModelo.ProgramaEnvioCaracsInvalidos
        If xDB.AntiSQLIn(DadosModelos.ProgramaColeta) Then Return ResultadoGravacaoModelo.ProgramaColetaCaracsInvalidos
        If xDB.AntiSQLIn(DadosModelos.NomeJanelaColeta) Then Return ResultadoGravacaoModelo.NomeJanelaColetaCaracsInvalidos
        If xDB.AntiSQLIn(DadosModelos.NomeArquivoColeta) Then Return ResultadoGravacaoModelo.NomeArquivoColetaCaracsInvalidos

        Return ResultadoGravacaoModelo.OK

    End Function

    ''' <summary>
    ''' Returns one more than the largest id, or 101 when the table has no rows. The query uses
    ''' Consultas instead of the IDBConnection given to the caller.
    ''' </summary>
    Private Function RetornaIDModeloNovo() As Integer

        ' inicializa as variáveis
        Dim xCon As New Consultas(minhaSESSAO)
        Dim xDT As New DataTable

        xDT = xCon.RetornaTabela("select id from equipamentos_modelos order by id desc", 1, False)

        If xDT.Rows.Count = 0 Then
            Return 101
        Else
            ' Rows are ordered by id descending, so row 0 holds the largest id; a largest id of
            ' 157 gives 158.
            Return CInt(xDT.Rows(0).Item(0)) + 1
        End If

    End Function

#End Region

End Class
