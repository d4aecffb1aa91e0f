Imports Galnelia.DBA
''' <summary>
''' Keeps the rows of fotos_cadastro, the photo types, each with a description, display order,
''' capture kind, optional camera and a visibility flag. Every public method opens its own
''' connection through Cria_Database with the session passed to the constructor.
''' </summary>
Public Class TiposFotos
    ''' <summary>
    ''' Session given to the constructor. It supplies the user ID for the checks, the configuration
    ''' for the photo folder and the context for GeraLog.
    ''' </summary>
    Private minhaSESSAO As Galnelia.Comum.Sessao

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    ''' <summary>
    ''' Inserts a new photo type. It runs the screen restriction check, then Checa_Dados, then a
    ''' duplicate-description check, then the insert and the log. It returns the first non-OK result
    ''' it meets.
    ''' </summary>
    Public Function IncluirTipoFoto(ByVal DadosTipoFoto As stuFOTO) As ResultadoGravacaoTiposFotos

        Dim xResult As ResultadoGravacaoTiposFotos
        Dim xDB As IDBConnection

        Try

            'restricoes de telas de cadastro
            Dim cRestrita As New RestricoesCadastros(minhaSESSAO)
            ' When VerificaRestricaoCadastro returns True, the method returns OK at once and
            ' writes nothing, so OK alone does not prove that a row was inserted.
            If cRestrita.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.TiposFotosCadastro, RestricoesCadastros.TiposAcao.Incluir) Then
                Return ResultadoGravacaoTiposFotos.OK
            End If

            xDB = Cria_Database(minhaSESSAO)
            ' Checa_Dados takes the structure ByRef, so it trims this method's own copy of
            ' DadosTipoFoto. The duplicate check and the insert below then use the trimmed
            ' description, which has already passed AntiSQLIn.
            xResult = Checa_Dados(DadosTipoFoto, xDB)
            If xResult <> ResultadoGravacaoTiposFotos.OK Then
                Return xResult
            End If

            'Checa se o tipo de foto já existe
            If xDB.TemRegistros("SELECT ID FROM fotos_cadastro WHERE descricao = '" & DadosTipoFoto.Descricao & "'", 0) Then
                xResult = ResultadoGravacaoTiposFotos.DescricaoJaExistente
            Else
                'Inclui novo tipo de foto
                xDB.Inicia_Insert("fotos_cadastro")
                xDB.Insere_Campo("descricao", DadosTipoFoto.Descricao, TiposCampos.Texto)
                xDB.Insere_Campo("ordem", DadosTipoFoto.Ordem, TiposCampos.Inteiro)
                xDB.Insere_Campo("tipo_captura", CByte(DadosTipoFoto.TipoCaptura), TiposCampos.Inteiro)
                xDB.Insere_Campo("mostrar_visu", DadosTipoFoto.MostrarVisuAcessos, TiposCampos.Logico)
                ' A CameraID of 0 is stored as NULL. LoadData reads NULL back as 0, so the two
                ' stay consistent.
                If DadosTipoFoto.CameraID = 0 Then
                    xDB.Insere_Campo("camera_id", System.DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("camera_id", DadosTipoFoto.CameraID, TiposCampos.Inteiro)
                End If
                xDB.Atualiza()
                xResult = ResultadoGravacaoTiposFotos.OK
                ' The log entry needs the new ID, which is read back by description. This works
                ' because the duplicate check keeps descriptions unique.
                GeraLog(minhaSESSAO, 37, "ID " & RetornaID(DadosTipoFoto.Descricao))
            End If

            Return xResult

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Updates an existing photo type. The existence check and the duplicate check each run only
    ''' while xResult is still OK, so the first failure found is what gets returned.
    ''' </summary>
    Public Function AlterarTipoFoto(ByVal TipoFotoID As Integer, ByVal DadosTipoFoto As stuFOTO) As ResultadoGravacaoTiposFotos

        Dim xResult As ResultadoGravacaoTiposFotos
        Dim xDB As IDBConnection

        Try

            'restricoes de telas de cadastro
            Dim cRestrita As New RestricoesCadastros(minhaSESSAO)
            If cRestrita.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.TiposFotosCadastro, RestricoesCadastros.TiposAcao.Alterar) Then
                Return ResultadoGravacaoTiposFotos.OK
            End If

            xDB = Cria_Database(minhaSESSAO)
            xResult = Checa_Dados(DadosTipoFoto, xDB)
            If xResult <> ResultadoGravacaoTiposFotos.OK Then
                Return xResult
            End If

            'Checa se o tipo de foto existe
            If Not xDB.TemRegistros("SELECT ID FROM fotos_cadastro WHERE ID = " & TipoFotoID, 0) Then
                ' xResult arrives here as OK from Checa_Dados, so only a missing row can change it
                ' at this step.
                xResult = ResultadoGravacaoTiposFotos.RegistroNaoEncontrado
            End If

            'Checa se já existe outra com esta descricao 
            If xResult = ResultadoGravacaoTiposFotos.OK Then
                ' Excluding TipoFotoID lets a record keep its own description. For example, saving
                ' ID 5 unchanged finds no other row and passes.
                If xDB.TemRegistros("SELECT ID FROM fotos_cadastro WHERE ID <> " & TipoFotoID & " AND descricao = '" & DadosTipoFoto.Descricao & "'", 0) Then
                    xResult = ResultadoGravacaoTiposFotos.DescricaoJaExistente
                End If
            End If

            'Atualiza
            If xResult = ResultadoGravacaoTiposFotos.OK Then
                xDB.Inicia_Update("fotos_cadastro")
                xDB.Insere_Campo("descricao", DadosTipoFoto.Descricao, TiposCampos.Texto)
                xDB.Insere_Campo("ordem", DadosTipoFoto.Ordem, TiposCampos.Inteiro)
                xDB.Insere_Campo("tipo_captura", CByte(DadosTipoFoto.TipoCaptura), TiposCampos.Inteiro)
                xDB.Insere_Campo("mostrar_visu", DadosTipoFoto.MostrarVisuAcessos, TiposCampos.Logico)
                If DadosTipoFoto.CameraID = 0 Then
                    xDB.Insere_Campo("camera_id", System.DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("camera_id", DadosTipoFoto.CameraID, TiposCampos.Inteiro)
                End If
                ' Restricts the update to the single row with this ID.
                xDB.Insere_Where("id", TipoFotoID, TiposCampos.Inteiro, "=")
                xDB.Atualiza()
                GeraLog(minhaSESSAO, 38, "ID " & TipoFotoID)
                xResult = ResultadoGravacaoTiposFotos.OK
            End If

            Return xResult
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Deletes a photo type. It refuses ID 1, a missing user and any type that still has JPG files
    ''' in the photo folder.
    ''' </summary>
    Public Function ExcluirTipoFoto(ByVal TipoFotoID As Integer) As ResultadoExclusaoTiposFotos

        Try

            Dim LinhasAfetadas As Integer
            Dim xDB As IDBConnection
            Dim PastaFotos As String

            'restricoes de telas de cadastro
            Dim cRestrita As New RestricoesCadastros(minhaSESSAO)
            If cRestrita.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.TiposFotosCadastro, RestricoesCadastros.TiposAcao.Excluir) Then
                Return ResultadoExclusaoTiposFotos.OK
            End If

            xDB = Cria_Database(minhaSESSAO)

            ' This user check comes after the restriction check, so a restricted user still gets
            ' OK.
            If minhaSESSAO.DadosUsuario.ID = 0 Then
                Return ResultadoExclusaoTiposFotos.UsuarioNaoEncontrado
            End If

            ' ID 1 can never be deleted through this method.
            If TipoFotoID = 1 Then
                Return ResultadoExclusaoTiposFotos.ExcluirID1
            End If

            ' When the PastaFotos setting is empty, the folder falls back to the "fotos\" folder
            ' under the application path.
            PastaFotos = minhaSESSAO.LerConfig("PastaFotos")
            If PastaFotos = "" Then
                PastaFotos = minhaSESSAO.CaminhoApp & "fotos\"
            End If

            ' Photo files end in "-" plus the type ID. For TipoFotoID 3 the pattern is "*-3.jpg",
            ' which matches a file such as "120-3.jpg" in the top level of the folder only. Any
            ' match blocks the delete.
            If My.Computer.FileSystem.GetFiles(PastaFotos, FileIO.SearchOption.SearchTopLevelOnly, "*-" & TipoFotoID & ".jpg").Count <> 0 Then
                Return ResultadoExclusaoTiposFotos.FotosJaCadastradas
            End If

            'exclui
            xDB.Inicia_Delete("fotos_cadastro")
            xDB.Insere_Where("id", TipoFotoID, TiposCampos.Inteiro, "=")
            ' Atualiza returns the number of affected rows. Zero means no row had this ID.
            LinhasAfetadas = xDB.Atualiza()

            If LinhasAfetadas = 0 Then
                Return ResultadoExclusaoTiposFotos.RegistroNaoEncontrado
            End If

            GeraLog(minhaSESSAO, 39, "ID " & TipoFotoID)

            Return ResultadoExclusaoTiposFotos.OK

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Loads the photo type whose description matches exactly. It returns False when nothing
    ''' matches, or when AntiSQLIn rejects the text before any query runs.
    ''' </summary>
    Public Function LocalizarTipoFoto(ByVal Descricao As String, ByRef DadosTipoFoto As stuFOTO) As Boolean

        Dim Tabela As DataTable
        Dim xDB As IDBConnection

        Try

            xDB = Cria_Database(minhaSESSAO)

            If xDB.AntiSQLIn(Descricao) Then
                Return False
            End If

            Tabela = xDB.RetornaTabela("SELECT * FROM fotos_cadastro WHERE descricao = '" & Descricao & "'", 0)
            ' A non-zero row count converts to True. Only the first row is loaded.
            If Tabela.Rows.Count Then
                LoadData(Tabela, DadosTipoFoto)
                LocalizarTipoFoto = True
                Tabela.Dispose()
            Else
                LocalizarTipoFoto = False
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Changes only the ordem column, and returns False when the ID does not exist. It makes no
    ''' restriction or user check, and logs with the same code as AlterarTipoFoto.
    ''' </summary>
    Public Function ConfigurarOrdem(ByVal TipoFotoID As Integer, ByVal NovaOrdem As Integer) As Boolean

        Try

            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

            If Not xDB.TemRegistros("SELECT ID FROM fotos_cadastro WHERE ID = " & TipoFotoID, 0) Then
                Return False
            End If

            xDB.Inicia_Update("fotos_cadastro")
            xDB.Insere_Campo("ordem", NovaOrdem, TiposCampos.Inteiro)
            xDB.Insere_Where("id", TipoFotoID, TiposCampos.Inteiro, "=")
            xDB.Atualiza()
            GeraLog(minhaSESSAO, 38, "ID " & TipoFotoID)

            Return True

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Returns the ID of the row with exactly this description. It returns 0 both when no row
    ''' matches and when AntiSQLIn rejects the text, so callers cannot tell these two cases apart.
    ''' </summary>
    Public Function RetornaID(ByVal Descricao As String) As Integer

        Dim Tabela As DataTable
        Dim xDB As IDBConnection

        Try

            RetornaID = 0

            xDB = Cria_Database(minhaSESSAO)
            If xDB.AntiSQLIn(Descricao) Then
                Return 0
            End If

            Tabela = xDB.RetornaTabela("SELECT ID FROM fotos_cadastro WHERE descricao = '" & Descricao & "'", 0)
            If Tabela.Rows.Count Then
                RetornaID = Tabela.Rows(0).Item(0)
            Else
                RetornaID = 0
            End If
            Tabela.Dispose()

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Returns the description for an ID, or an empty string when no row has it.
    ''' </summary>
    Public Function RetornaDescricao(ByVal TipoFotoID As Integer) As String

        Try

            Dim Tabela As DataTable
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

            RetornaDescricao = ""
            Tabela = xDB.RetornaTabela("SELECT Descricao FROM fotos_cadastro WHERE id = " & TipoFotoID, 0)
            If Tabela.Rows.Count Then RetornaDescricao = Tabela.Rows(0).Item(0)
            Tabela.Dispose()

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' The underlying Byte values follow declaration order, starting with OK at 0. Adding members
    ''' in the middle renumbers the later ones.
    ''' </summary>
    Public Enum ResultadoGravacaoTiposFotos As Byte
        OK
        DescricaoVazia
        DescricaoJaExistente
        DescricaoCaracsInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
        CameraInvalida
    End Enum

    ''' <summary>
    ''' Outcomes of ExcluirTipoFoto, in the order the method checks them. OK is 0.
    ''' </summary>
    Public Enum ResultadoExclusaoTiposFotos As Byte
        OK
        ExcluirID1
        FotosJaCadastradas
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    Public Function LocalizarTipoFoto(ByVal TipoFotoID As Integer, ByRef DadosTipoFoto As stuFOTO) As Boolean

        Try

            Dim Tabela As DataTable
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

            Tabela = xDB.RetornaTabela("SELECT * FROM fotos_cadastro WHERE ID = " & TipoFotoID, 0)
            If Tabela.Rows.Count Then
                LoadData(Tabela, DadosTipoFoto)
                LocalizarTipoFoto = True
                Tabela.Dispose()
            Else
                LocalizarTipoFoto = False
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Copies the first row of the table into the structure, by column name.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuFOTO)
        With xDT
            Data.ID = .Rows(0).Item("id")
            Data.Descricao = .Rows(0).Item("descricao")
            Data.Ordem = .Rows(0).Item("ordem")
            ' A NULL tipo_captura is read as WebCam.
            If .Rows(0).Item("tipo_captura") IsNot DBNull.Value Then Data.TipoCaptura = CByte(.Rows(0).Item("tipo_captura")) Else Data.TipoCaptura = TipoCaptura.WebCam
            ' A NULL camera_id is read as 0, the same value that the insert and update methods
            ' turn into NULL.
            If .Rows(0).Item("camera_id") IsNot DBNull.Value Then Data.CameraID = .Rows(0).Item("camera_id") Else Data.CameraID = 0
            Data.MostrarVisuAcessos = .Rows(0).Item("mostrar_visu")
        End With
    End Sub

    ''' <summary>
    ''' Validates and normalises the data before it is saved. It trims the description in place
    ''' through ByRef, then checks in order for an empty description, characters rejected by
    ''' AntiSQLIn, a DVR camera with no ID, and a missing user.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosTipoFoto As stuFOTO, ByRef xDB As IDBConnection) As ResultadoGravacaoTiposFotos
        If Not String.IsNullOrEmpty(DadosTipoFoto.Descricao) Then DadosTipoFoto.Descricao = DadosTipoFoto.Descricao.Trim
        If String.IsNullOrEmpty(DadosTipoFoto.Descricao) Then
            Return ResultadoGravacaoTiposFotos.DescricaoVazia
        End If
        If xDB.AntiSQLIn(DadosTipoFoto.Descricao) Then
            Return ResultadoGravacaoTiposFotos.DescricaoCaracsInvalidos
        End If

        ' CameraDVR capture needs a camera, so CameraID 0 is rejected here. WebCam allows 0.
        If DadosTipoFoto.CameraID = 0 And DadosTipoFoto.TipoCaptura = TipoCaptura.CameraDVR Then
            Return ResultadoGravacaoTiposFotos.CameraInvalida
        End If

        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoTiposFotos.UsuarioNaoEncontrado
        End If

        Return ResultadoGravacaoTiposFotos.OK
    End Function

    ''' <summary>
    ''' Value type, so passing it ByVal gives the callee its own copy. Changes reach the caller only
    ''' through ByRef parameters.
    ''' </summary>
    Public Structure stuFOTO
        Public ID As Integer
        Public Descricao As String
        Public Ordem As Integer
        Public TipoCaptura As TipoCaptura
        Public CameraID As Integer
        Public MostrarVisuAcessos As Boolean
    End Structure

    ''' <summary>
    ''' Byte-backed and stored in tipo_captura through CByte. WebCam is 0 and CameraDVR is 1.
    ''' </summary>
    Public Enum TipoCaptura As Byte
        WebCam
        CameraDVR
    End Enum

End Class
