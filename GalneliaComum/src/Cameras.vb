' Manages rows of the cameras table for the session given to the constructor: adding, changing,
' deleting and looking them up, and building a DVR integration object for a camera. Each write
' passes a registration restriction check, then Checa_Dados validation, then existence and
' duplicate-description queries, and only then runs the IDBConnection sequence
' Inicia_Insert/Inicia_Update/Inicia_Delete, Insere_Campo, Insere_Where, Atualiza. Each method
' opens its own connection through Cria_Database. The session is the only state the methods share.
' Lookups copy the first matching row into stuCAMERA through LoadData.
Imports Galnelia.DBA

Public Class Cameras

    ''' <summary>
    ''' Supplies the user ID for checks and logs and the source of every connection opened by the
    ''' methods below.
    ''' </summary>
    Private minhaSESSAO As Sessao

    Public Sub New(ByRef SessaoAtual As Sessao)

        minhaSESSAO = SessaoAtual

    End Sub

    Public Function IncluirCamera(ByVal DadosCamera As stuCAMERA) As ResultadoGravacaoCamera

        Try

            Dim xRst As New RestricoesCadastros(minhaSESSAO)
            ' When the restriction check returns True, OK comes back with nothing inserted and no
            ' log entry.
            If xRst.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Cameras, RestricoesCadastros.TiposAcao.Incluir) Then
                Return ResultadoGravacaoCamera.OK
            End If

            Dim db As IDBConnection = Cria_Database(minhaSESSAO)

            ' Checa_Dados takes the structure ByRef and trims Descricao in this local copy, so "
            ' Cam1 " is checked for duplicates and stored as "Cam1".
            Dim ResultadoChecagem As ResultadoGravacaoCamera = Checa_Dados(DadosCamera, db)

            If ResultadoChecagem <> ResultadoGravacaoCamera.OK Then
                Return ResultadoChecagem
            End If

            ' Runs only after validation, so the description has already passed AntiSQLIn before
            ' it is placed in the query text.
            If db.TemRegistros("SELECT ID FROM cameras WHERE descricao = '" & DadosCamera.Descricao & "'", 0) Then
                Return ResultadoGravacaoCamera.DescricaoJaExistente
            End If

            db.Inicia_Insert("cameras")
            db.Insere_Campo("descricao", DadosCamera.Descricao, TiposCampos.Texto)
            db.Insere_Campo("numero", DadosCamera.Numero, TiposCampos.Inteiro)
            ' The manufacturer is stored as its Byte value, and LoadData turns it back with CByte
            ' and CType.
            db.Insere_Campo("marca_modelo", CByte(DadosCamera.Fabricante), TiposCampos.Inteiro)
            db.Insere_Campo("ip", DadosCamera.IP, TiposCampos.Texto)
            db.Insere_Campo("porta", DadosCamera.Porta, TiposCampos.Inteiro)
            db.Atualiza()

            ' The new ID is found again by description, which relies on the uniqueness checked
            ' above. RetornaID gives 0 when nothing matches.
            GeraLog(minhaSESSAO, TiposLog.CamerasInclusao, "ID " & RetornaID(DadosCamera.Descricao))
            Return ResultadoGravacaoCamera.OK

        Catch ex As Exception
            Throw

        End Try

    End Function

    Public Function AlterarCamera(ByVal CameraID As Integer, ByVal DadosCamera As stuCAMERA) As ResultadoGravacaoCamera

        Try

            Dim xRst As New RestricoesCadastros(minhaSESSAO)
            If xRst.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Cameras, RestricoesCadastros.TiposAcao.Alterar) Then
                Return ResultadoGravacaoCamera.OK
            End If

            Dim db As IDBConnection = Cria_Database(minhaSESSAO)

            Dim ResultadoChecagem As ResultadoGravacaoCamera = Checa_Dados(DadosCamera, db)

            If ResultadoChecagem <> ResultadoGravacaoCamera.OK Then
                Return ResultadoChecagem
            End If

            ' A missing ID sets RegistroNaoEncontrado, which skips both the duplicate check and
            ' the update below.
            If Not db.TemRegistros("SELECT ID FROM cameras WHERE ID = " & CameraID, 0) Then
                ResultadoChecagem = ResultadoGravacaoCamera.RegistroNaoEncontrado
            End If

            If ResultadoChecagem = ResultadoGravacaoCamera.OK Then
                ' Excluding CameraID lets a camera keep its own description. Renaming camera 5 to
                ' a description held by camera 7 gives DescricaoJaExistente.
                If db.TemRegistros("SELECT ID FROM cameras WHERE ID <> " & CameraID & " AND descricao = '" & DadosCamera.Descricao & "'", 0) Then
                    ResultadoChecagem = ResultadoGravacaoCamera.DescricaoJaExistente
                End If
            End If

            If ResultadoChecagem = ResultadoGravacaoCamera.OK Then
                db.Inicia_Update("cameras")
                db.Insere_Campo("numero", DadosCamera.Numero, TiposCampos.Inteiro)
                db.Insere_Campo("descricao", DadosCamera.Descricao, TiposCampos.Texto)
                db.Insere_Campo("marca_modelo", CByte(DadosCamera.Fabricante), TiposCampos.Inteiro)
                db.Insere_Campo("ip", DadosCamera.IP, TiposCampos.Texto)
                db.Insere_Campo("porta", DadosCamera.Porta, TiposCampos.Inteiro)

                Dim CameraAtual As stuCAMERA = Nothing
                ' Reads the stored row through a separate connection before Atualiza runs, so the
                ' comparison below is against the manufacturer currently saved.
                LocalizarCamera(CameraID, CameraAtual)

                If CameraAtual.Fabricante <> DadosCamera.Fabricante Then
                    ' A manufacturer change clears configs to NULL. A camera moved from value 1 to
                    ' value 2 therefore keeps no configs text written for the earlier
                    ' manufacturer.
                    db.Insere_Campo("configs", DBNull.Value, TiposCampos.Texto)
                End If

                ' Limits the update to the row whose existence was confirmed above.
                db.Insere_Where("id", CameraID, TiposCampos.Inteiro, "=")

                db.Atualiza()

                GeraLog(minhaSESSAO, TiposLog.CamerasAlteracao, "ID " & CameraID)

                Return ResultadoGravacaoCamera.OK
            Else
                Return ResultadoChecagem
            End If

        Catch ex As Exception
            Throw

        End Try

    End Function

    Public Function ExcluirCamera(ByVal CameraID As Integer) As ResultadoExclusaoCamera

        ' A user ID of 0 is rejected before the restriction check and outside the Try block.
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoExclusaoCamera.UsuarioNaoEncontrado
        End If

        Dim xRst As New RestricoesCadastros(minhaSESSAO)
        If xRst.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Cameras, RestricoesCadastros.TiposAcao.Excluir) Then
            ' When the restriction check returns True, OK comes back and nothing is deleted.
            Return ResultadoExclusaoCamera.OK
        End If

        Try

            Dim db As IDBConnection = Cria_Database(minhaSESSAO)

            ' Deletion is refused while any row in eventos_imagens, fotos_cadastro or equipamentos
            ' references the camera. The tables are checked in that order, and the first one with
            ' a match decides the result.
            If db.TemRegistros("select id from eventos_imagens where camera_id = " & CameraID, 0) Then
                Return ResultadoExclusaoCamera.RegistrosEmImagens
            End If

            If db.TemRegistros("select id from fotos_cadastro where camera_id = " & CameraID, 0) Then
                Return ResultadoExclusaoCamera.RegistroEmTiposFotos
            End If

            If db.TemRegistros("select id from equipamentos where camera_id = " & CameraID.ToString, 0) Then
                Return ResultadoExclusaoCamera.RegistroEmEquipamentos
            End If

            db.Inicia_Delete("cameras")
            db.Insere_Where("id", CameraID, TiposCampos.Inteiro, "=")

            ' Atualiza returns the number of rows affected. A result of 0 means no camera had this
            ' ID, so no log entry is written.
            Dim xTemp As Integer = db.Atualiza

            If xTemp = 0 Then
                Return ResultadoExclusaoCamera.RegistroNaoEncontrado
            End If

            GeraLog(minhaSESSAO, TiposLog.CamerasExclusao, "ID " & CameraID)

            Return ResultadoExclusaoCamera.OK

        Catch ex As Exception
            Throw

        End Try

    End Function

    ''' <summary>
    ''' Returns False both for a description that AntiSQLIn rejects and for one with no match. On a
    ''' match only the first row is loaded.
    ''' </summary>
    Public Function LocalizarCamera(ByVal Descricao As String, ByRef DadosCamera As stuCAMERA) As Boolean

        Try

            Dim db As IDBConnection = Cria_Database(minhaSESSAO)

            If db.AntiSQLIn(Descricao) Then
                Return False
            End If

            Dim xDt As DataTable = db.RetornaTabela("SELECT * FROM cameras WHERE descricao = '" & Descricao & "'", 0)

            If xDt.Rows.Count Then
                LoadData(xDt, DadosCamera)
                ' Assigning to the function name sets the return value, and execution then falls
                ' through to End Function and returns True.
                LocalizarCamera = True
                xDt.Dispose()
            Else
                Return False
            End If

        Catch ex As Exception
            Throw

        End Try

    End Function

    ''' <summary>
    ''' Returns 0 both when the description is rejected and when no camera matches.
    ''' </summary>
    Public Function RetornaID(ByVal Descricao As String) As Integer

        Try

            Dim xID As Integer = 0
            Dim db As IDBConnection = Cria_Database(minhaSESSAO)

            If db.AntiSQLIn(Descricao) Then
                Return 0
            End If

            Dim xDT As DataTable = db.RetornaTabela("SELECT ID FROM cameras WHERE descricao = '" & Descricao & "'", 0)

            If xDT.Rows.Count Then
                xID = CInt(xDT.Rows(0).Item(0))
            End If

            xDT.Dispose()
            Return xID

        Catch ex As Exception
            Throw

        End Try

    End Function

    ''' <summary>
    ''' Returns an empty string when no camera has this ID.
    ''' </summary>
    Public Function RetornaDescricao(ByVal CameraID As Integer) As String

        Try

            Dim xDescricao As String = ""
            Dim db As IDBConnection = Cria_Database(minhaSESSAO)

            Dim xDT As DataTable = db.RetornaTabela("SELECT Descricao FROM cameras WHERE id = " & CameraID, 0)

            If xDT.Rows.Count Then
                xDescricao = CStr(xDT.Rows(0).Item(0))
            End If

            xDT.Dispose()
            Return xDescricao

        Catch ex As Exception
            Throw

        End Try

    End Function

    ''' <summary>
    ''' Returns 0 when no camera has this ID, which cannot be told apart from a stored numero of 0.
    ''' </summary>
    Public Function RetornaNumero(ByVal CameraID As Integer) As Integer

        Try

            Dim xNumero As Integer = 0
            Dim db As IDBConnection = Cria_Database(minhaSESSAO)

            Dim xDT As DataTable = db.RetornaTabela("SELECT numero FROM cameras WHERE id = " & CameraID, 0)

            If xDT.Rows.Count Then
                xNumero = CInt(xDT.Rows(0).Item(0))
            End If

            xDT.Dispose()
            Return xNumero

        Catch ex As Exception
            Throw

        End Try

    End Function

    ''' <summary>
    ''' Same as the description overload but keyed by the integer ID, so no AntiSQLIn check is made.
    ''' </summary>
    Public Function LocalizarCamera(ByVal CameraID As Integer, ByRef DadosCamera As stuCAMERA) As Boolean

        Try

            Dim db As IDBConnection = Cria_Database(minhaSESSAO)
            Dim xDt As DataTable = db.RetornaTabela("SELECT * FROM cameras WHERE ID = " & CameraID, 0)

            If xDt.Rows.Count Then
                LoadData(xDt, DadosCamera)
                LocalizarCamera = True
                xDt.Dispose()
            Else
                Return False
            End If

        Catch ex As Exception
            Throw

        End Try

    End Function

    ''' <summary>
    ''' Returns Nothing when the camera is not found or its manufacturer has no case below. Only
    ''' GalneliaDVR takes its address from the camera row. The others take server, port, credentials
    ''' and camera from their own RetornaConfigs, and the row's ip and porta are not used.
    ''' </summary>
    Public Shared Function CriaObjetoIntegracao(ByVal CameraID As Integer, ByVal DLLSessao As Sessao) As IntegracaoDVR

        Dim xIntegracao As IntegracaoDVR = Nothing
        Dim xCamera As New Cameras(DLLSessao)

        Dim CameraData As New stuCAMERA
        ' When the lookup fails, CameraData keeps its default values and the Select is skipped,
        ' leaving Nothing.
        If xCamera.LocalizarCamera(CameraID, CameraData) Then
            Select Case CameraData.Fabricante
                Case TipoFabricante.GalneliaDVR
                    xIntegracao = New GalneliaDVR
                    xIntegracao.IP = CameraData.IP
                    xIntegracao.Porta = CameraData.Porta
                    ' Camera is a string on the integration object, so numero 3 becomes "3".
                    xIntegracao.Camera = CameraData.Numero.ToString
                Case TipoFabricante.Seventh
                    xIntegracao = New Seventh(DLLSessao)
                    ' RetornaConfigs runs on the newly built object with the camera ID. The row's
                    ' numero is not used in this case or the two that follow.
                    Dim xConfigs As Seventh.stuCONFIGS = CType(xIntegracao, Seventh).RetornaConfigs(CameraID)
                    xIntegracao.IP = xConfigs.Servidor
                    xIntegracao.Porta = xConfigs.Porta
                    xIntegracao.Usuario = xConfigs.Usuario
                    xIntegracao.Senha = xConfigs.Senha
                    xIntegracao.Camera = xConfigs.Camera
                Case TipoFabricante.Digifort
                    xIntegracao = New Digifort(DLLSessao)
                    Dim xConfigs As Digifort.stuCONFIGS = CType(xIntegracao, Digifort).RetornaConfigs(CameraID)
                    xIntegracao.IP = xConfigs.Servidor
                    xIntegracao.Porta = xConfigs.Porta
                    xIntegracao.Usuario = xConfigs.Usuario
                    xIntegracao.Senha = xConfigs.Senha
                    xIntegracao.Camera = xConfigs.Camera
                Case TipoFabricante.AlphaDigi
                    xIntegracao = New AlphaDigi(DLLSessao)
                    Dim xConfigs As AlphaDigi.stuCONFIGS = CType(xIntegracao, AlphaDigi).RetornaConfigs(CameraID)
                    xIntegracao.IP = xConfigs.Servidor
                    xIntegracao.Porta = xConfigs.Porta
                    xIntegracao.Usuario = xConfigs.Usuario
                    xIntegracao.Senha = xConfigs.Senha
                    xIntegracao.Camera = xConfigs.Camera
            End Select
        End If

        Return xIntegracao

    End Function

    ''' <summary>
    ''' Writes the configs text for one camera. When AntiSQLIn rejects the text it returns without
    ''' writing. No existence check is made and no log entry is written. AlterarCamera clears this
    ''' column when the manufacturer changes.
    ''' </summary>
    Public Sub AlterarConfigs(ByVal CameraID As Integer, ByVal Configs As String)

        Dim db As IDBConnection = Cria_Database(minhaSESSAO)

        If db.AntiSQLIn(Configs) Then
            Exit Sub
        End If

        db.Inicia_Update("cameras")
        db.Insere_Campo("configs", Configs, TiposCampos.Texto)
        db.Insere_Where("id", CameraID, TiposCampos.Inteiro, "=")
        db.Atualiza()

    End Sub

    ''' <summary>
    ''' These values are persisted in marca_modelo: GalneliaDVR 0, Seventh 1, Digifort 2, AlphaDigi
    ''' 3. Append new members; do not reorder.
    ''' </summary>
    Public Enum TipoFabricante As Byte
        GalneliaDVR
        Seventh
        Digifort
        AlphaDigi
    End Enum

    ''' <summary>
    ''' Mirrors the columns id, descricao, numero, ip, porta and marca_modelo. IP and Porta are set
    ''' only when the column is not NULL.
    ''' </summary>
    Public Structure stuCAMERA
        Dim ID As Integer
        Dim Descricao As String
        Dim Numero As Integer
        Dim IP As String
        Dim Porta As Integer
        Dim Fabricante As TipoFabricante
    End Structure

    ''' <summary>
    ''' OK is 0. Each other member names the first reason ExcluirCamera stopped.
    ''' </summary>
    Public Enum ResultadoExclusaoCamera As Byte
        OK
        RegistrosEmImagens
        RegistroEmTiposFotos
        RegistroEmEquipamentos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Returned by IncluirCamera and AlterarCamera. DescricaoVazia, DescricaoCaracsInvalidos,
    ''' UsuarioNaoEncontrado and IPCaracsInvalidos come from Checa_Dados, in that order of
    ''' precedence.
    ''' </summary>
    Public Enum ResultadoGravacaoCamera As Byte
        OK
        DescricaoVazia
        DescricaoJaExistente
        DescricaoCaracsInvalidos
        IPCaracsInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Reads row 0 only. The id, descricao, numero and marca_modelo columns must not be NULL,
    ''' because CInt and CStr would throw on DBNull. A NULL ip or porta leaves the field unchanged,
    ''' so a structure reused across lookups keeps the earlier value.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuCAMERA)

        With xDT
            Data.ID = CInt(.Rows(0).Item("id"))
            Data.Descricao = CStr(.Rows(0).Item("descricao"))
            Data.Numero = CInt(.Rows(0).Item("numero"))
            Data.Fabricante = CType(CByte(.Rows(0).Item("marca_modelo")), TipoFabricante)

            If .Rows(0).Item("ip") IsNot DBNull.Value Then
                Data.IP = .Rows(0).Item("ip").ToString
            End If

            If .Rows(0).Item("porta") IsNot DBNull.Value Then
                Data.Porta = CInt(.Rows(0).Item("porta"))
            End If
        End With

    End Sub

    ''' <summary>
    ''' The description is trimmed before the empty check, so "   " becomes "" and gives
    ''' DescricaoVazia. The description checks run before the user check, so an empty description
    ''' wins over a missing user.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosCamera As stuCAMERA, ByRef xDB As IDBConnection) As ResultadoGravacaoCamera
        If Not String.IsNullOrEmpty(DadosCamera.Descricao) Then
            DadosCamera.Descricao = DadosCamera.Descricao.Trim
        End If

        If String.IsNullOrEmpty(DadosCamera.Descricao) Then
            Return ResultadoGravacaoCamera.DescricaoVazia
        End If

        If xDB.AntiSQLIn(DadosCamera.Descricao) Then
            Return ResultadoGravacaoCamera.DescricaoCaracsInvalidos
        End If

        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoCamera.UsuarioNaoEncontrado
        End If

        If xDB.AntiSQLIn(DadosCamera.IP) Then
            Return ResultadoGravacaoCamera.IPCaracsInvalidos
        End If

        Return ResultadoGravacaoCamera.OK
    End Function

End Class
