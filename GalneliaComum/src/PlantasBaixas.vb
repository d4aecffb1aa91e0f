' Stores and reads floor plans (name, background colour, image sizing mode, optional picture) in
' the plantas_baixas table, and the items placed on them in plantas_baixas_itens. Every call opens
' its connection through Cria_Database with the session given to the constructor. Plan writes run
' Checa_Dados first, then query for the record and for name clashes, then build the insert or
' update field by field and commit with Atualiza, logging success with GeraLog. Lookups by name or
' ID fill a stuPLANTABAIXA from the first returned row via LoadData. Item settings travel as one
' backslash-separated string, built by RetornaStringConfig and parsed back by
' RetornaConfigEquipamento or RetornaConfigCamera.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports Galnelia.DBA
Imports System.IO

Public Class PlantasBaixas

#Region "Variaveis Privadas"
    ''' <summary>
    ''' Set once by the constructor. It supplies the connection for every query, and the user whose
    ''' ID must be non-zero before a plan is written or deleted.
    ''' </summary>
    Private minhaSESSAO As Sessao
    ''' <summary>
    ''' Checa_Dados produces NomeVazio, NomeCaracsInvalidos and UsuarioNaoEncontrado. The include
    ''' and alter methods add NomeJaExistente, and only the alter path returns
    ''' RegistroNaoEncontrado.
    ''' </summary>
    Public Enum ResultadoGravacaoPlantasBaixas As Byte
        OK = 0
        NomeVazio = 1
        NomeJaExistente = 2
        NomeCaracsInvalidos = 3
        RegistroNaoEncontrado = 4
        UsuarioNaoEncontrado = 5
    End Enum
    Public Enum ResultadoExclusaoPlantasBaixas As Byte
        OK = 0
        RegistroNaoEncontrado = 1
        UsuarioNaoEncontrado = 2
    End Enum
    ''' <summary>
    ''' Persisted as a byte in tamanho_imagem and cast back by LoadData.
    ''' </summary>
    Public Enum TipoTamanhoImagem As Integer
        ProporcionalTela = 0
        TamanhoExato = 1
    End Enum
    Public Enum TipoItemPlantaBaixa As Integer
        EquipamentoAcesso = 0
        Camera = 1
        Sensor = 2
    End Enum

    ''' <summary>
    ''' Written as the fourth config field through CInt, so AmbosSentidos appears as 0.
    ''' </summary>
    Public Enum PlantaConfigEquipSentidos As Byte
        AmbosSentidos = 0
        SomenteEntrada = 1
        SomenteSaida = 2
    End Enum

    ''' <summary>
    ''' CorFundo is saved as its ToArgb integer. ImagemPlanta is re-encoded as JPEG on save, and
    ''' Nothing is stored as DBNull.
    ''' </summary>
    Public Structure stuPLANTABAIXA
        Public ID As Integer
        Public Nome As String
        Public CorFundo As Color
        Public TamanhoImagem As TipoTamanhoImagem
        Public ImagemPlanta As Image
    End Structure

    ''' <summary>
    ''' Localizacao X and Y map to pos_esquerda and pos_topo. Config holds the string produced by
    ''' RetornaStringConfig.
    ''' </summary>
    Public Structure stuITEM_PLANTA
        Public ID As Integer
        Public PlantaBaixaID As Integer
        Public Localizacao As Point
        Public Tipo As TipoItemPlantaBaixa
        Public Config As String
    End Structure

    ''' <summary>
    ''' Ordem como os dados contidos na config da Planta de Baixas é armazenada:
    ''' EquipamentoID + "\" + QuantidadeExibirAcessos + [ "\" + AvisoAcesso + "\" + ExibirSentido (Byte) ]
    ''' </summary>
    Public Structure stuPLANTA_CONFIG_EQUIP
        Public EquipamentoID As Integer
        Public QuantidadeExibirAcessos As Integer
        Public AvisoAcesso As String
        Public ExibirSentido As PlantaConfigEquipSentidos
    End Structure
    ''' <summary>
    ''' Ordem como os dados contidos na config da Planta de Baixas é armazenada:
    ''' CameraID
    ''' </summary>
    Public Structure stuPLANTA_CONFIG_CAMERA
        Public CameraID As Integer
    End Structure

#End Region

#Region "Funcoes Publicas"

    ''' <summary>
    ''' Example: EquipamentoID 5, QuantidadeExibirAcessos 10, AvisoAcesso "a\b" and SomenteSaida
    ''' give "5\10\a b\2". A camera config gives just its ID. Any other object, Nothing included,
    ''' matches neither branch and yields an empty string.
    ''' </summary>
    Public Function RetornaStringConfig(estrutura As Object) As String
        Dim sb As New System.Text.StringBuilder

        If TypeOf (estrutura) Is stuPLANTA_CONFIG_EQUIP Then
            Dim cfg As stuPLANTA_CONFIG_EQUIP = estrutura
            sb.Append(cfg.EquipamentoID)
            sb.Append("\"c)
            sb.Append(cfg.QuantidadeExibirAcessos)
            sb.Append("\"c)
            ' Backslashes in the notice become spaces so the text cannot create extra fields when
            ' the string is split later. Only the local unboxed copy changes. A Nothing notice
            ' appends nothing, leaving the third field empty.
            If cfg.AvisoAcesso IsNot Nothing Then
                cfg.AvisoAcesso = cfg.AvisoAcesso.Replace("\"c, " "c)
            End If
            sb.Append(cfg.AvisoAcesso)
            sb.Append("\"c)
            sb.Append(CInt(cfg.ExibirSentido))
        ElseIf TypeOf (estrutura) Is stuPLANTA_CONFIG_CAMERA Then
            Dim cfg As stuPLANTA_CONFIG_CAMERA = estrutura
            sb.Append(cfg.CameraID)
        End If

        Return sb.ToString
    End Function

    ''' <summary>
    ''' Null or empty input returns defaults: zero IDs, empty notice and AmbosSentidos. Otherwise
    ''' fields are read by position, and CInt throws on a non-numeric ID or quantity. A string with
    ''' a single field throws when the second is read. Example: "5\10" gives 5, 10, "" and
    ''' AmbosSentidos; "5\10\Alert\1" also sets the notice and SomenteEntrada.
    ''' </summary>
    Public Function RetornaConfigEquipamento(config As String) As stuPLANTA_CONFIG_EQUIP
        Dim retorno As New stuPLANTA_CONFIG_EQUIP

        ' Set before the early returns so empty input still yields "" rather than Nothing.
        retorno.AvisoAcesso = ""

        If IsNothing(config) Then
            Return retorno
        End If

        If config.Length = 0 Then
            Return retorno
        End If

        Dim configs() As String = config.Split("\"c)
        retorno.EquipamentoID = CInt(configs(0))
        retorno.QuantidadeExibirAcessos = CInt(configs(1))

        ' The notice and direction fields are optional, so strings holding only ID and quantity
        ' still parse.
        If configs.Length >= 3 Then
            retorno.AvisoAcesso = configs(2)
        End If

        If configs.Length >= 4 Then
            retorno.ExibirSentido = CInt(configs(3))
        End If

        Return retorno
    End Function
    ''' <summary>
    ''' Only the first field is read and extra fields are ignored. Null or empty input leaves
    ''' CameraID at 0.
    ''' </summary>
    Public Function RetornaConfigCamera(config As String) As stuPLANTA_CONFIG_CAMERA
        Dim retorno As New stuPLANTA_CONFIG_CAMERA


        If IsNothing(config) Then
            Return retorno
        End If

        If config.Length = 0 Then
            Return retorno
        End If

        Dim configs() As String = config.Split("\"c)
        retorno.CameraID = CInt(configs(0))

        Return retorno
    End Function

    ''' <summary>
    ''' Reads only row 0, so callers must first confirm at least one row exists. Color.FromArgb
    ''' reverses the ToArgb used when saving. When imagem_planta is DBNull, ImagemPlanta is not
    ''' assigned, and the caller's structure keeps whatever image it already held.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuPLANTABAIXA)
        With xDT
            Data.ID = .Rows(0)("id")
            Data.Nome = .Rows(0)("nome")
            Data.CorFundo = Color.FromArgb(.Rows(0)("cor_fundo"))
            Data.TamanhoImagem = CType(.Rows(0)("tamanho_imagem"), TipoTamanhoImagem)

            If IsDBNull(.Rows(0)("imagem_planta")) = False Then
                Dim MyImage As Byte() = CType(.Rows(0)("imagem_planta"), Byte())
                ' The stream stays open because Image.FromStream needs it alive for as long as the
                ' image is used.
                Dim ms As New MemoryStream(MyImage)
                Data.ImagemPlanta = Image.FromStream(ms)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: blank name, then AntiSQLIn, then session user. For example, "
    ''' " returns NomeVazio before the connection is consulted. Existence and duplicate names are
    ''' left to the callers.
    ''' </summary>
    Private Function Checa_Dados(DadosPlanta As stuPLANTABAIXA, ByRef xDB As IDBConnection) As ResultadoGravacaoPlantasBaixas
        Dim Erro As Integer = 0
        If String.IsNullOrEmpty(DadosPlanta.Nome) = False AndAlso DadosPlanta.Nome.Trim.Equals("") = False Then
            Erro = 0
        Else
            Erro = 1
        End If

        ' Erro is an Integer tested as a Boolean; 1 means the name was null, empty or whitespace.
        If Erro Then
            Return ResultadoGravacaoPlantasBaixas.NomeVazio
        End If

        If xDB.AntiSQLIn(DadosPlanta.Nome) Then
            Return ResultadoGravacaoPlantasBaixas.NomeCaracsInvalidos
        End If

        ' A session user with ID 0 is treated as no logged-in user.
        Dim DadosUsuario As Usuarios.stuUSUARIOS = minhaSESSAO.DadosUsuario

        If DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoPlantasBaixas.UsuarioNaoEncontrado
        End If

        Return ResultadoGravacaoPlantasBaixas.OK
    End Function

#End Region

#Region "Novas funções"
    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    ''' <summary>
    ''' Runs validation, then an exact-match name check, then the insert. The log line finds the new
    ''' ID with RetornaID by name, which is unambiguous because duplicates were refused just before.
    ''' Exceptions are rethrown unchanged.
    ''' </summary>
    Public Function IncluirPlantaBaixa(DadosPlanta As stuPLANTABAIXA) As ResultadoGravacaoPlantasBaixas
        Try
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

            Dim Retorno As ResultadoGravacaoPlantasBaixas = Checa_Dados(DadosPlanta, xDB)
            If Retorno <> ResultadoGravacaoPlantasBaixas.OK Then
                Return Retorno
            End If

            Dim Existe As Boolean = xDB.TemRegistros("SELECT ID " &
                                                     "FROM plantas_baixas " &
                                                     "WHERE nome = '" & DadosPlanta.Nome & "'", 0)
            If Existe Then
                Return ResultadoGravacaoPlantasBaixas.NomeJaExistente
            End If

            xDB.Inicia_Insert("plantas_baixas")
            xDB.Insere_Campo("nome", DadosPlanta.Nome, TiposCampos.Texto)
            xDB.Insere_Campo("cor_fundo", DadosPlanta.CorFundo.ToArgb(), TiposCampos.Inteiro)
            xDB.Insere_Campo("tamanho_imagem", CByte(DadosPlanta.TamanhoImagem), TiposCampos.Inteiro)

            If DadosPlanta.ImagemPlanta Is Nothing Then
                xDB.Insere_Campo("imagem_planta", DBNull.Value, TiposCampos.Imagem)
            Else
                Dim stm As New MemoryStream

                ' The picture is always re-encoded as JPEG whatever its source format, so LoadData
                ' later reads JPEG bytes.
                DadosPlanta.ImagemPlanta.Save(stm, ImageFormat.Jpeg)
                xDB.Insere_Campo("imagem_planta", stm.ToArray, TiposCampos.Imagem)
                stm.Dispose()
                stm.Close()
            End If

            xDB.Atualiza()

            Retorno = ResultadoGravacaoPlantasBaixas.OK

            GeraLog(minhaSESSAO, TiposLog.PlantasBaixasInclusao, "ID " & RetornaID(DadosPlanta.Nome))
            Return Retorno
        Catch EX As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Keeps image replacement on, so a Nothing ImagemPlanta clears the stored picture.
    ''' </summary>
    Public Function AlterarPlantaBaixa(PlantaBaixaID As Integer, DadosPlanta As stuPLANTABAIXA) As ResultadoGravacaoPlantasBaixas
        Return AlterarPlantaBaixa(PlantaBaixaID, DadosPlanta, True)
    End Function

    ''' <summary>
    ''' After validation, the record must exist, and then the name must not belong to a different
    ''' ID. This lets a plan keep its own name. With AlterarImagem False, imagem_planta is left out
    ''' of the update and its stored value stays as it was.
    ''' </summary>
    Public Function AlterarPlantaBaixa(PlantaBaixaID As Integer, DadosPlanta As stuPLANTABAIXA, AlterarImagem As Boolean) As ResultadoGravacaoPlantasBaixas
        Try
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim Retorno As ResultadoGravacaoPlantasBaixas = Checa_Dados(DadosPlanta, xDB)
            If Retorno <> ResultadoGravacaoPlantasBaixas.OK Then
                Return Retorno
            End If
            If xDB.TemRegistros("SELECT ID from plantas_baixas WHERE ID = " & PlantaBaixaID, 0) = False Then
                Retorno = ResultadoGravacaoPlantasBaixas.RegistroNaoEncontrado
            End If
            ' Each later step runs only while Retorno is still OK, so the first failing check
            ' decides the result.
            If Retorno = ResultadoGravacaoPlantasBaixas.OK Then
                If xDB.TemRegistros("SELECT ID " &
                                   "from plantas_baixas WHERE ID <> " & PlantaBaixaID & " AND " &
                                   "nome = '" & DadosPlanta.Nome & "'", 0) Then
                    Retorno = ResultadoGravacaoPlantasBaixas.NomeJaExistente
                End If
            End If

            If Retorno = ResultadoGravacaoPlantasBaixas.OK Then

                xDB.Inicia_Update("plantas_baixas")

                xDB.Insere_Campo("nome", DadosPlanta.Nome, TiposCampos.Texto)

                xDB.Insere_Campo("cor_fundo", DadosPlanta.CorFundo.ToArgb(), TiposCampos.Inteiro)
                xDB.Insere_Campo("tamanho_imagem", CByte(DadosPlanta.TamanhoImagem), TiposCampos.Inteiro)
                If AlterarImagem Then
                    If DadosPlanta.ImagemPlanta Is Nothing Then
                        xDB.Insere_Campo("imagem_planta", DBNull.Value, TiposCampos.Imagem)
                    Else
                        Dim stm As New MemoryStream

                        DadosPlanta.ImagemPlanta.Save(stm, ImageFormat.Jpeg)
                        xDB.Insere_Campo("imagem_planta", stm.ToArray, TiposCampos.Imagem)
                        stm.Dispose()
                        stm.Close()
                    End If
                End If

                ' Restricts the update to this plan's row.
                xDB.Insere_Where("id", PlantaBaixaID, TiposCampos.Inteiro, "=")
                xDB.Atualiza()

                GeraLog(minhaSESSAO, TiposLog.PlantasBaixasAlteracao, "ID " & PlantaBaixaID)
                Retorno = ResultadoGravacaoPlantasBaixas.OK
            End If
            Return Retorno
        Catch EX As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Items are deleted before the plan so none are left referring to a removed plan. Only the
    ''' second Atualiza result is tested, so a plan ID with no matching row returns
    ''' RegistroNaoEncontrado even if items were removed. The log is written only on success.
    ''' </summary>
    Public Function ExcluirPlantaBaixa(PlantaBaixaID As Integer) As ResultadoExclusaoPlantasBaixas
        Try
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim DadosUsuario As Usuarios.stuUSUARIOS = minhaSESSAO.DadosUsuario
            If DadosUsuario.ID = 0 Then
                Return ResultadoExclusaoPlantasBaixas.UsuarioNaoEncontrado
            End If
            Dim Resultado As Integer

            xDB.Inicia_Delete("plantas_baixas_itens")
            xDB.Insere_Where("planta_baixa_id", PlantaBaixaID, TiposCampos.Inteiro, "=")
            Resultado = xDB.Atualiza()
            xDB.Inicia_Delete("plantas_baixas")
            xDB.Insere_Where("id", PlantaBaixaID, TiposCampos.Inteiro, "=")
            Resultado = xDB.Atualiza()
            If Resultado = 0 Then
                Return ResultadoExclusaoPlantasBaixas.RegistroNaoEncontrado
            End If
            GeraLog(minhaSESSAO, TiposLog.PlantasBaixasExclusao, "ID " & PlantaBaixaID)
            Return ResultadoExclusaoPlantasBaixas.OK
        Catch EX As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns False without querying when AntiSQLIn flags the name. On a match, DadosPlanta is
    ''' filled by LoadData and True is returned.
    ''' </summary>
    Public Function LocalizarPlantaBaixa(Nome As String, ByRef DadosPlanta As stuPLANTABAIXA) As Boolean
        Try
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            If xDB.AntiSQLIn(Nome) Then
                Return False
            End If
            Dim xDT As DataTable = xDB.RetornaTabela("SELECT * " &
                                                     "from plantas_baixas WHERE nome = '" & Nome & "'", 0)

            ' Rows.Count is used as a Boolean, so any non-zero count counts as found.
            If xDT.Rows.Count Then
                LoadData(xDT, DadosPlanta)
                xDT.Dispose()
                Return True
            Else
                Return False
            End If
        Catch EX As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 when the name is flagged by AntiSQLIn or has no match. The result is carried in
    ''' the function-name variable.
    ''' </summary>
    Public Function RetornaID(Nome As String) As Integer
        Try
            RetornaID = 0
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            If xDB.AntiSQLIn(Nome) Then
                Return 0
            End If
            Dim xDT As DataTable = xDB.RetornaTabela("SELECT ID " &
                                                    "from plantas_baixas WHERE nome = '" & Nome & "'", 0)

            If xDT.Rows.Count Then
                RetornaID = xDT.Rows(0)(0)
            End If
            xDT.Dispose()
        Catch EX As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns "" when no plan has this ID.
    ''' </summary>
    Public Function RetornaNome(PlantaBaixaID As Integer) As String
        Try
            RetornaNome = ""
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim xDT As DataTable = xDB.RetornaTabela("SELECT nome from plantas_baixas WHERE id = " & PlantaBaixaID, 0)
            If xDT.Rows.Count Then
                RetornaNome = xDT.Rows(0)(0)
            End If
            xDT.Dispose()
        Catch EX As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Same as the name lookup but keyed by ID, without the AntiSQLIn check.
    ''' </summary>
    Public Function LocalizarPlantaBaixa(PlantaBaixaID As Integer, ByRef DadosPlanta As stuPLANTABAIXA) As Boolean
        Try

            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim xDT As DataTable = xDB.RetornaTabela("SELECT * from plantas_baixas WHERE ID = " & PlantaBaixaID, 0)
            If xDT.Rows.Count Then
                LoadData(xDT, DadosPlanta)
                xDT.Dispose()
                Return True
            Else
                Return False
            End If
        Catch EX As Exception
            Throw
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Returns False whenever Atualiza returns 0. That includes a plan that simply had no items, so
    ''' False does not by itself mean an error.
    ''' </summary>
    Public Function ApagarItensPlantaBaixa(PlantaBaixaID As Integer) As Boolean
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        Dim Resultado As Integer

        xDB.Inicia_Delete("plantas_baixas_itens")
        xDB.Insere_Where("planta_baixa_id", PlantaBaixaID, TiposCampos.Inteiro, "=")
        Resultado = xDB.Atualiza()
        If Resultado = 0 Then Return False Else Return True
    End Function
    ''' <summary>
    ''' Rejects PlantaBaixaID 0 before opening a connection. It does not check that the plan exists.
    ''' Returns True when Atualiza returns non-zero.
    ''' </summary>
    Public Function IncluiItensPlantaBaixa(DadoItem As stuITEM_PLANTA) As Boolean
        Dim xDB As IDBConnection
        Dim Resultado As Integer

        If DadoItem.PlantaBaixaID = 0 Then Return False

        xDB = Cria_Database(minhaSESSAO)

        xDB.Inicia_Insert("plantas_baixas_itens")
        xDB.Insere_Campo("planta_baixa_id", DadoItem.PlantaBaixaID, TiposCampos.Inteiro)
        xDB.Insere_Campo("pos_esquerda", DadoItem.Localizacao.X, TiposCampos.Inteiro)
        xDB.Insere_Campo("pos_topo", DadoItem.Localizacao.Y, TiposCampos.Inteiro)
        xDB.Insere_Campo("tipo", CInt(DadoItem.Tipo), TiposCampos.Inteiro)
        xDB.Insere_Campo("config", DadoItem.Config, TiposCampos.Texto)

        Resultado = xDB.Atualiza()
        If Resultado = 0 Then Return False Else Return True
    End Function

    ''' <summary>
    ''' The stored items of a floor plan (equipment, cameras), in the order they were added.
    ''' </summary>
    Public Function RetornaItensPlantaBaixa(PlantaBaixaID As Integer) As stuITEM_PLANTA()
        ' Uses a parameterised query ordered by id. When no rows match, the result is an empty
        ' array, not Nothing.
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        Dim Itens As New List(Of stuITEM_PLANTA)

        xDB.PreparaSelectComando("select id, planta_baixa_id, pos_esquerda, pos_topo, tipo, config from plantas_baixas_itens where planta_baixa_id = @planta_baixa_id order by id")
        xDB.Insere_Parametro("@planta_baixa_id", PlantaBaixaID, TiposCampos.Inteiro)
        Using xDT As DataTable = xDB.RetornaSelectComando()
            For Each Linha As DataRow In xDT.Rows
                Dim Item As New stuITEM_PLANTA
                Item.ID = CInt(Linha("id"))
                Item.PlantaBaixaID = CInt(Linha("planta_baixa_id"))
                Item.Localizacao = New Point(CInt(Linha("pos_esquerda")), CInt(Linha("pos_topo")))
                Item.Tipo = CType(CInt(Linha("tipo")), TipoItemPlantaBaixa)
                ' ToString turns a DBNull config into "", which the config parsers accept and turn
                ' into defaults.
                Item.Config = Linha("config").ToString
                Itens.Add(Item)
            Next
        End Using
        Return Itens.ToArray
    End Function

End Class
