' Stores and reads camera event images in eventos_imagens. Each row holds start and end dates and
' hours, a camera ID, an optional person ID and the picture encoded as JPEG bytes. Insert and
' update validate the struct with Checa_Dados, encode the Image into a MemoryStream, and build the
' statement with the Inicia_ and Insere_ calls followed by Atualiza. LocalizarImagem goes the
' other way through LoadData and decodes the bytes back into an Image. The session and the no-log
' flag passed to the constructor are the only shared state.
Imports System.ServiceModel
Imports Galnelia.DBA

''' <summary>
''' Manipulador de imagens
''' </summary>
''' <remarks></remarks>
Public Class EventosImagens
    ''' <summary>
    ''' Checa_Dados returns the first failing test in this order: InicioData, InicioHora, FimData,
    ''' FimHora, CameraID, Imagem, then the user. RegistroNaoEncontrado comes only from
    ''' AlterarImagem's existence query.
    ''' </summary>
    Public Enum ResultadoGravacaoImagem As Byte
        OK
        CameraIDVazia
        InicioDataVazia
        InicioHoraVazia
        FimDataVazia
        FimHoraVazia
        ImagemVazia
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    Public Enum ResultadoExclusaoImagem As Byte
        OK
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Only negative hour values are rejected, so 0 is an accepted hour. A PessoaID of 0 or less
    ''' means no person is linked.
    ''' </summary>
    Public Structure stuIMAGEM
        Dim ID As Int32
        Dim InicioData As DateTime
        Dim InicioHora As Int32
        Dim FimData As DateTime
        Dim FimHora As Int32
        Dim CameraID As Int32
        Dim Imagem As Image
        Dim PessoaID As Int32
    End Structure

    Private minhaSESSAO As Sessao
    ''' <summary>
    ''' When True, inclusion, alteration and deletion all finish without writing a GeraLog entry.
    ''' </summary>
    Private mSEMGERALOG As Boolean

    Public Sub New(ByRef SessaoAtual As Sessao, Optional SemLog As Boolean = False)
        minhaSESSAO = SessaoAtual
        mSEMGERALOG = SemLog
    End Sub

    Public Function IncluirImagem(ByVal DadosImagem As stuIMAGEM) As ResultadoGravacaoImagem
        Try
            Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

            Dim ResultadoGrav As ResultadoGravacaoImagem = Checa_Dados(DadosImagem, xDB)

            If ResultadoGrav <> ResultadoGravacaoImagem.OK Then
                Return ResultadoGrav
            End If

            Dim bytes As New System.IO.MemoryStream

            ' The image is re-encoded as JPEG whatever its source format, so the stored bytes are
            ' always JPEG and, because JPEG is lossy, may not reproduce the original pixels
            ' exactly.
            DadosImagem.Imagem.Save(bytes, System.Drawing.Imaging.ImageFormat.Jpeg)


            xDB.Inicia_Insert("eventos_imagens")
            xDB.Insere_Campo("inicio_data", DadosImagem.InicioData, TiposCampos.Data)
            xDB.Insere_Campo("inicio_hora", DadosImagem.InicioHora, TiposCampos.Inteiro)
            xDB.Insere_Campo("fim_data", DadosImagem.FimData, TiposCampos.Data)
            xDB.Insere_Campo("fim_hora", DadosImagem.FimHora, TiposCampos.Inteiro)
            xDB.Insere_Campo("camera_id", DadosImagem.CameraID, TiposCampos.Inteiro)

            ' A PessoaID of zero or below is passed as Nothing instead of a number; LoadData turns
            ' a NULL pessoa_id back into 0.
            If DadosImagem.PessoaID > 0 Then
                xDB.Insere_Campo("pessoa_id", DadosImagem.PessoaID, TiposCampos.Inteiro)
            Else
                xDB.Insere_Campo("pessoa_id", Nothing, TiposCampos.Inteiro)
            End If

            ' ToArray copies the buffer, so the stream can be disposed right afterwards while the
            ' byte array stays usable for Atualiza.
            xDB.Insere_Campo("imagem", bytes.ToArray, TiposCampos.Imagem)

            bytes.Dispose()
            bytes.Close()

            xDB.Atualiza()

            If Not mSEMGERALOG Then
                ' CStr on the date follows the current culture's format, so the log text changes
                ' with the regional settings.
                GeraLog(minhaSESSAO, TiposLog.EventosImagensInclusao, "CAM: " & DadosImagem.CameraID & _
                        " DATA_INI: " & CStr(DadosImagem.InicioData) & " HORA_INI: " & CStr(DadosImagem.InicioHora))
            End If

            Return ResultadoGravacaoImagem.OK

        Catch ex As Exception
            Throw
        Finally

        End Try
    End Function

    Public Function AlterarImagem(ByVal ImagemID As Integer, _
            ByVal DadosImagem As stuIMAGEM) As ResultadoGravacaoImagem

        Try
            Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

            Dim ResultadoGrav As ResultadoGravacaoImagem = Checa_Dados(DadosImagem, xDB)
            ' Validation runs before the existence check, so an invalid struct reports its field
            ' error even when no row has ImagemID.
            If ResultadoGrav <> ResultadoGravacaoImagem.OK Then Return ResultadoGrav

            Dim bytes As System.IO.MemoryStream

            ' Checa se o registro ja existe
            If Not xDB.TemRegistros("SELECT ID FROM eventos_imagens WHERE ID = " & ImagemID, 0) Then
                ResultadoGrav = ResultadoGravacaoImagem.RegistroNaoEncontrado
            End If

            If ResultadoGrav = ResultadoGravacaoImagem.OK Then

                xDB.Inicia_Update("eventos_imagens")

                ' The stream is created only on the update path, so nothing is encoded when the
                ' row is missing.
                bytes = New System.IO.MemoryStream

                DadosImagem.Imagem.Save(bytes, System.Drawing.Imaging.ImageFormat.Jpeg)

                xDB.Insere_Campo("inicio_data", DadosImagem.InicioData, TiposCampos.Data)
                xDB.Insere_Campo("inicio_hora", DadosImagem.InicioHora, TiposCampos.Inteiro)
                xDB.Insere_Campo("fim_data", DadosImagem.FimData, TiposCampos.Data)
                xDB.Insere_Campo("fim_hora", DadosImagem.FimHora, TiposCampos.Inteiro)
                xDB.Insere_Campo("camera_id", DadosImagem.CameraID, TiposCampos.Inteiro)

                If DadosImagem.PessoaID > 0 Then
                    xDB.Insere_Campo("pessoa_id", DadosImagem.PessoaID, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("pessoa_id", Nothing, TiposCampos.Inteiro)
                End If

                xDB.Insere_Campo("imagem", bytes.ToArray, TiposCampos.Imagem)

                bytes.Dispose()
                bytes.Close()

                ' The Where clause limits the update to this ID; every column of that row,
                ' including the image, is overwritten.
                xDB.Insere_Where("id", ImagemID, TiposCampos.Inteiro, "=")

                ' Escreve registro no banco de dados
                xDB.Atualiza()

                If Not mSEMGERALOG Then
                    GeraLog(minhaSESSAO, TiposLog.EventosImagensAlteracao, "CAM: " & DadosImagem.CameraID & _
                            " DATA_INI: " & CStr(DadosImagem.InicioData) & " HORA_INI: " & CStr(DadosImagem.InicioHora))
                End If

                ResultadoGrav = ResultadoGravacaoImagem.OK
            End If

            Return ResultadoGrav
        Catch ex As Exception
            Throw
        Finally

        End Try
    End Function

    ''' <summary>
    ''' No field validation happens here; the only requirement before the delete is a session user
    ''' ID other than 0.
    ''' </summary>
    Public Function ExcluirImagem(ByVal ImagemID As Integer) As ResultadoExclusaoImagem

        Try
            Dim qtdeRegs As Integer
            Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

            If minhaSESSAO.DadosUsuario.ID = 0 Then
                Return ResultadoExclusaoImagem.UsuarioNaoEncontrado
            End If

            ' Monta instrucao delete
            xDB.Inicia_Delete("eventos_imagens")
            xDB.Insere_Where("id", ImagemID, TiposCampos.Inteiro, "=")

            ' Apaga
            qtdeRegs = xDB.Atualiza

            ' Zero affected rows from Atualiza means that no image had this ID.
            If qtdeRegs = 0 Then
                Return ResultadoExclusaoImagem.RegistroNaoEncontrado
            End If

            If Not mSEMGERALOG Then
                GeraLog(minhaSESSAO, TiposLog.EventosImagensExclusao, "ID " & CStr(ImagemID))
            End If

            Return ResultadoExclusaoImagem.OK
        Catch ex As Exception
            Throw
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Returns True with the struct filled when a row with ImagemID exists; otherwise it returns
    ''' False and leaves DadosImagem unchanged.
    ''' </summary>
    Public Function LocalizarImagem(ByVal ImagemID As Integer, ByRef DadosImagem As stuIMAGEM) As Boolean
        Dim xDB As IDBConnection

        Try
            xDB = modPUBLICO.Cria_Database(minhaSESSAO)

            Dim xDT As DataTable = _
                xDB.RetornaTabela("SELECT * FROM eventos_imagens WHERE ID = " & ImagemID, 0)

            If xDT.Rows.Count Then
                ' Preenche estrutura de retorno do registro
                LoadData(xDT, DadosImagem)

                xDT.Dispose()

                Return (True)

            Else
                Return (False)
            End If
        Catch ex As Exception
            Throw
        Finally

        End Try
    End Function

    ''' <summary>
    ''' CDate and CInt need the date and hour columns to be non-null, and imagem must hold a byte
    ''' array that Image.FromStream can decode.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuIMAGEM)

        With xDT
            Data.ID = CInt(.Rows(0).Item("id"))
            Data.InicioData = CDate(.Rows(0).Item("inicio_data"))
            Data.InicioHora = CInt(.Rows(0).Item("inicio_hora"))
            Data.FimData = CDate(.Rows(0).Item("fim_data"))
            Data.FimHora = CInt(.Rows(0).Item("fim_hora"))

            ' When camera_id is NULL, the field keeps whatever value the caller's
            ' struct already held. A NULL pessoa_id gives a PessoaID of 0.
            If Not IsDBNull(.Rows(0).Item("camera_id")) Then
                Data.CameraID = CInt(.Rows(0).Item("camera_id"))
            End If

            If Not IsDBNull(.Rows(0).Item("pessoa_id")) Then
                Data.PessoaID = CInt(.Rows(0).Item("pessoa_id"))
            Else
                Data.PessoaID = 0
            End If

            Dim bytes() As Byte = CType(.Rows(0).Item("imagem"), Byte())

            ' The stream is not disposed, because an Image made by FromStream needs its source
            ' stream to stay open for the image's whole lifetime.
            Dim mstream As New System.IO.MemoryStream(bytes)
            Data.Imagem = Image.FromStream(mstream)

        End With
    End Sub

    ''' <summary>
    ''' The struct is taken ByVal, so nothing here changes the caller's data. #12:00:00 AM# equals
    ''' an unset DateTime, so it marks a date that was never filled in. The first failing test wins:
    ''' a struct with no dates and no image reports InicioDataVazia.
    ''' </summary>
    Private Function Checa_Dados(DadosImagem As stuIMAGEM, ByRef xDB As IDBConnection) As ResultadoGravacaoImagem
        ' Verifica campos vazios
        If DadosImagem.InicioData = #12:00:00 AM# Then
            Return (ResultadoGravacaoImagem.InicioDataVazia)
        ElseIf DadosImagem.InicioHora < 0 Then
            Return (ResultadoGravacaoImagem.InicioHoraVazia)
        ElseIf DadosImagem.FimData = #12:00:00 AM# Then
            Return (ResultadoGravacaoImagem.FimDataVazia)
        ElseIf DadosImagem.FimHora < 0 Then
            Return (ResultadoGravacaoImagem.FimHoraVazia)
        ElseIf DadosImagem.CameraID = 0 Then
            Return (ResultadoGravacaoImagem.CameraIDVazia)
        ElseIf DadosImagem.Imagem Is Nothing Then
            Return (ResultadoGravacaoImagem.ImagemVazia)
        End If

        ' The user check comes after all field checks, so a field error hides a missing user.
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return (ResultadoGravacaoImagem.UsuarioNaoEncontrado)
        End If

        Return (ResultadoGravacaoImagem.OK)
    End Function
End Class
