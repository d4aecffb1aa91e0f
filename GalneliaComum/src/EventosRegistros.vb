' Writes, deletes and reads rows of the eventos_registros table for the current session.
' IncluirRegistro and AlterarRegistro both run Checa_Dados first and stop at its first non-OK
' result. AlterarRegistro then also confirms that the row exists before rewriting every column.
' Each public method opens its own connection through Cria_Database with the stored session.
' Successful writes call GeraLog unless the instance was built with SemLog. LocalizarRegistro
' fills a caller's structure through LoadData, which turns database nulls back into zero or empty
' values.
Option Strict On
Option Explicit On
Imports Galnelia.DBA

Public Class EventosRegistros

#Region "DECLARACOES"

    ''' <summary>
    ''' Stored in column tipo as its byte value (Normal 0, Urgente 1); LoadData maps only these two
    ''' values back.
    ''' </summary>
    Public Enum TipoEventoRegistro As Byte
        Normal
        Urgente
    End Enum

    ''' <summary>
    ''' DataVazia, HoraVazia, DescricaoCaracsInvalidos and UsuarioNaoEncontrado come from
    ''' Checa_Dados; RegistroNaoEncontrado is set only by AlterarRegistro.
    ''' </summary>
    Public Enum ResultadoGravacaoRegistro As Byte
        OK
        DataVazia
        HoraVazia
        DescricaoCaracsInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum
    Public Enum ResultadoExclusaoRegistro As Byte
        OK
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' A ProcessoID or PessoaID of zero or less means none and is written as null; reading a null
    ''' back gives 0, so a ProcessoID of -5 returns as 0.
    ''' </summary>
    Public Structure stuREGISTRO
        Public ID As Integer
        Public Data As Date
        Public Hora As Integer
        Public ProcessoID As Integer
        Public Descricao As String
        Public Tipo As TipoEventoRegistro
        Public PessoaID As Integer
    End Structure

#End Region

#Region "CRIAR OBJETO"
    Private minhaSESSAO As Sessao
    ''' <summary>
    ''' When True, the three write methods skip GeraLog, but the database change itself still
    ''' happens.
    ''' </summary>
    Private mSEMGERALOG As Boolean

    Public Sub New(ByRef SessaoAtual As Sessao, Optional ByVal SemLog As Boolean = False)
        minhaSESSAO = SessaoAtual
        mSEMGERALOG = SemLog
    End Sub
#End Region

#Region "FUNCOES PUBLICAS"

    Public Function IncluirRegistro(ByVal DadosRegistro As stuREGISTRO) As ResultadoGravacaoRegistro
        Try
            Dim wREG As ResultadoGravacaoRegistro
            Dim wDB As IDBConnection
            ' Validation needs the connection only for AntiSQLIn, so nothing is written when
            ' Checa_Dados fails.
            wDB = Cria_Database(minhaSESSAO)
            wREG = Checa_Dados(DadosRegistro, wDB)
            If wREG <> ResultadoGravacaoRegistro.OK Then
                Return wREG
            End If
            wDB.Inicia_Insert("eventos_registros")
            wDB.Insere_Campo("data", DadosRegistro.Data, TiposCampos.Data)
            wDB.Insere_Campo("hora", DadosRegistro.Hora, TiposCampos.Inteiro)
            wDB.Insere_Campo("descricao", DadosRegistro.Descricao, TiposCampos.Texto)
            wDB.Insere_Campo("tipo", CByte(DadosRegistro.Tipo), TiposCampos.Inteiro)
            ' Only a positive process ID is stored; otherwise the column gets DBNull, which
            ' LoadData later reads as 0.
            If DadosRegistro.ProcessoID > 0 Then
                wDB.Insere_Campo("processo_id", DadosRegistro.ProcessoID, TiposCampos.Inteiro)
            Else
                wDB.Insere_Campo("processo_id", System.DBNull.Value, TiposCampos.Inteiro)
            End If
            If DadosRegistro.PessoaID > 0 Then
                wDB.Insere_Campo("pessoa_id", DadosRegistro.PessoaID, TiposCampos.Inteiro)
            Else
                wDB.Insere_Campo("pessoa_id", Nothing, TiposCampos.Inteiro)
            End If
            ' Atualiza runs the insert assembled by the Insere_Campo calls above; the log entry is
            ' written only after it returns without an exception.
            wDB.Atualiza()

            If Not mSEMGERALOG Then
                GeraLog(minhaSESSAO, 107, "PRO: " & DadosRegistro.ProcessoID & " DATA: " & DadosRegistro.Data & " HORA: " & DadosRegistro.Hora)
            End If

            Return ResultadoGravacaoRegistro.OK
        Catch ex As Exception

            Throw
        End Try
    End Function

    Public Function AlterarRegistro(ByVal RegistroID As Integer, ByVal DadosRegistro As stuREGISTRO) As ResultadoGravacaoRegistro
        Try
            Dim wREG As ResultadoGravacaoRegistro
            Dim wDB As IDBConnection
            Dim wTem As Boolean
            wDB = Cria_Database(minhaSESSAO)
            ' Validation runs before the existence check, so an empty date on a missing ID returns
            ' DataVazia rather than RegistroNaoEncontrado.
            wREG = Checa_Dados(DadosRegistro, wDB)
            If wREG <> ResultadoGravacaoRegistro.OK Then
                Return wREG
            End If
            wTem = wDB.TemRegistros("SELECT ID FROM eventos_registros WHERE ID = " & RegistroID, 0)
            If Not wTem Then
                wREG = ResultadoGravacaoRegistro.RegistroNaoEncontrado
            End If

            If wREG = ResultadoGravacaoRegistro.OK Then
                ' Every column is rewritten from DadosRegistro; the structure's ID field is
                ' ignored and the row is chosen only by the where clause on RegistroID.
                wDB.Inicia_Update("eventos_registros")
                wDB.Insere_Campo("data", DadosRegistro.Data, TiposCampos.Data)
                wDB.Insere_Campo("hora", DadosRegistro.Hora, TiposCampos.Inteiro)
                wDB.Insere_Campo("descricao", DadosRegistro.Descricao, TiposCampos.Texto)
                wDB.Insere_Campo("tipo", CByte(DadosRegistro.Tipo), TiposCampos.Inteiro)
                If DadosRegistro.PessoaID > 0 Then
                    wDB.Insere_Campo("pessoa_id", DadosRegistro.PessoaID, TiposCampos.Inteiro)
                Else
                    wDB.Insere_Campo("pessoa_id", Nothing, TiposCampos.Inteiro)
                End If
                If DadosRegistro.ProcessoID > 0 Then
                    wDB.Insere_Campo("processo_id", DadosRegistro.ProcessoID, TiposCampos.Inteiro)
                Else
                    wDB.Insere_Campo("processo_id", System.DBNull.Value, TiposCampos.Inteiro)
                End If
                wDB.Insere_Where("id", RegistroID, TiposCampos.Inteiro, "=")
                wDB.Atualiza()

                If Not mSEMGERALOG Then
                    GeraLog(minhaSESSAO, 108, "PRO: " & DadosRegistro.ProcessoID & " DATA: " & DadosRegistro.Data & " HORA: " & DadosRegistro.Hora)
                End If


                Return ResultadoGravacaoRegistro.OK
            End If
            Return wREG
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function ExcluirRegistro(ByVal RegistroID As Integer) As ResultadoExclusaoRegistro

        Try
            Dim wAfeta As Integer
            Dim wDB As IDBConnection
            Dim wUSER As Usuarios.stuUSUARIOS
            wDB = Cria_Database(minhaSESSAO)

            ' Deletion checks only that the session user has a non-zero ID; Checa_Dados is not run
            ' here.
            wUSER = minhaSESSAO.DadosUsuario
            If wUSER.ID = 0 Then
                Return ResultadoExclusaoRegistro.UsuarioNaoEncontrado
            End If

            wDB.Inicia_Delete("eventos_registros")
            wDB.Insere_Where("id", RegistroID, TiposCampos.Inteiro, "=")
            ' Atualiza's returned count tells whether any row matched; zero means no row had this
            ' ID, and then nothing is logged.
            wAfeta = wDB.Atualiza()
            If wAfeta = 0 Then
                Return ResultadoExclusaoRegistro.RegistroNaoEncontrado
            End If

            If Not mSEMGERALOG Then
                GeraLog(minhaSESSAO, 109, "ID " & RegistroID)
            End If


            Return ResultadoExclusaoRegistro.OK

        Catch ex As Exception
            Throw
        End Try
    End Function

    'Função de localização
    Public Function LocalizarRegistro(ByVal RegistroID As Integer, ByRef DadosRegistro As stuREGISTRO) As Boolean
        Try
            Dim wDB As IDBConnection
            Dim wDT As DataTable
            wDB = Cria_Database(minhaSESSAO)
            ' DadosRegistro is overwritten only when a row is found; on False it keeps whatever
            ' the caller passed in.
            wDT = wDB.RetornaTabela("SELECT * FROM eventos_registros WHERE ID = " & RegistroID, 0)
            If wDT.Rows.Count <> 0 Then
                LoadData(wDT, DadosRegistro)
                wDT.Dispose()
                Return True
            Else
                Return False
            End If

        Catch ex As Exception

            Throw
        End Try
    End Function

#End Region

#Region "FUNCOES PRIVADAS"

    ''' <summary>
    ''' Reads only the first row. A tipo value other than 0 or 1 leaves Data.Tipo as it was before
    ''' the call.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuREGISTRO)
        With xDT
            Data.ID = CInt(.Rows(0)("id"))
            Data.Data = CDate(.Rows(0)("data"))
            Data.Hora = CInt(.Rows(0)("hora"))
            If Not (.Rows(0)("processo_id") Is DBNull.Value) Then
                Data.ProcessoID = (CInt(.Rows(0)("processo_id")))
            Else
                Data.ProcessoID = 0
            End If
            Select Case CInt(.Rows(0)("tipo"))
                Case 0
                    Data.Tipo = TipoEventoRegistro.Normal
                Case 1
                    Data.Tipo = TipoEventoRegistro.Urgente
            End Select
            If IsDBNull(.Rows(0)("descricao")) Then
                Data.Descricao = ""
            Else
                Data.Descricao = CStr(.Rows(0)("descricao"))
            End If
            If Not IsDBNull(.Rows(0)("pessoa_id")) Then
                Data.PessoaID = (CInt(.Rows(0)("pessoa_id")))
            Else
                Data.PessoaID = 0
            End If
        End With
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and the first failure is returned. Date.MinValue, the value of
    ''' an unset Date, gives DataVazia. A negative Hora gives HoraVazia, while 0 is accepted.
    ''' AntiSQLIn returning True rejects the description. A session user with ID 0 gives
    ''' UsuarioNaoEncontrado.
    ''' </summary>
    Private Function Checa_Dados(ByVal DadosRegistro As stuREGISTRO, ByRef xDB As IDBConnection) As ResultadoGravacaoRegistro

        Dim wUSER As Usuarios.stuUSUARIOS

        If DadosRegistro.Data = Date.MinValue Then Return ResultadoGravacaoRegistro.DataVazia

        If DadosRegistro.Hora < 0 Then Return ResultadoGravacaoRegistro.HoraVazia

        If xDB.AntiSQLIn(DadosRegistro.Descricao) Then Return ResultadoGravacaoRegistro.DescricaoCaracsInvalidos

        wUSER = minhaSESSAO.DadosUsuario
        If wUSER.ID = 0 Then
            Return ResultadoGravacaoRegistro.UsuarioNaoEncontrado
        End If

        Return ResultadoGravacaoRegistro.OK
    End Function

#End Region

End Class
