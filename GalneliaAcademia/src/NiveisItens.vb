' Stores and reads rows of the niveis_itens table, each linking a level id to an equipment id with
' an optional schedule id and route order. Every public method opens its own connection from the
' session through Cria_Database. It then drives the IDBConnection builder in a fixed order: start
' the statement, add fields or where clauses, then call Atualiza. Insert and update first pass
' through Checa_Dados, while the two deletes check the session user themselves. Results come back
' as enum codes, and exceptions are rethrown unchanged.
Option Explicit On

Imports Galnelia.DBA
Imports System.Data.OleDb
Imports Galnelia.Comum

Public Class NiveisItens

    ''' <summary>
    ''' Session kept for the object's lifetime; it supplies each connection and the user id that
    ''' must be nonzero before any write or delete runs.
    ''' </summary>
    Private minhaSESSAO As Galnelia.Comum.Sessao

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    ''' <summary>
    ''' Returns the first validation code other than OK without touching the table. The structure's
    ''' ID field is never written, so only the four data columns are inserted.
    ''' </summary>
    Public Function IncluirItemNivel(DadosItensNiveis As stuNIVEISITENS) As ResultadoGravacaoItensNivelDeAcesso
        Try
            Dim xDB As IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
            Dim rsp As ResultadoGravacaoItensNivelDeAcesso = ResultadoGravacaoItensNivelDeAcesso.OK

            rsp = Checa_Dados(DadosItensNiveis, xDB)
            If rsp <> ResultadoGravacaoItensNivelDeAcesso.OK Then
                Return rsp
            End If

            xDB.Inicia_Insert("niveis_itens")
            xDB.Insere_Campo("nivel_id", DadosItensNiveis.NivelID, TiposCampos.INTEIRO)
            xDB.Insere_Campo("equipamento_id", DadosItensNiveis.EquipamentoID, TiposCampos.INTEIRO)
            ' Zero means "none" for the optional columns and is stored as NULL. LoadData skips
            ' NULL, so a HorarioID of 0 saved here reads back as 0 in a freshly initialised
            ' structure.
            If DadosItensNiveis.HorarioID = 0 Then
                xDB.Insere_Campo("horario_id", DBNull.Value, TiposCampos.INTEIRO)
            Else
                xDB.Insere_Campo("horario_id", DadosItensNiveis.HorarioID, TiposCampos.INTEIRO)
            End If
            If DadosItensNiveis.RotaOrdem = 0 Then
                xDB.Insere_Campo("rota_ordem", DBNull.Value, TiposCampos.INTEIRO)
            Else
                xDB.Insere_Campo("rota_ordem", DadosItensNiveis.RotaOrdem, TiposCampos.INTEIRO)
            End If
            xDB.Atualiza()

            Return ResultadoGravacaoItensNivelDeAcesso.OK
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Uses the same validation and column mapping as IncluirItemNivel, limited to the row whose id
    ''' equals ItemNivelID. The affected-row count from Atualiza is not inspected, so an id that
    ''' matches nothing still yields OK.
    ''' </summary>
    Public Function AlterarItemNivel(ItemNivelID As Integer, DadosItensNiveis As stuNIVEISITENS) As ResultadoGravacaoItensNivelDeAcesso
        Try
            Dim xDB As IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

            Dim rsp As ResultadoGravacaoItensNivelDeAcesso

            rsp = Checa_Dados(DadosItensNiveis, xDB)
            If rsp <> ResultadoGravacaoItensNivelDeAcesso.OK Then
                Return rsp
            End If

            If rsp = ResultadoGravacaoItensNivelDeAcesso.OK Then
                xDB.Inicia_Update("niveis_itens")
                xDB.Insere_Campo("nivel_id", DadosItensNiveis.NivelID, TiposCampos.INTEIRO)
                xDB.Insere_Campo("equipamento_id", DadosItensNiveis.EquipamentoID, TiposCampos.INTEIRO)
                If DadosItensNiveis.HorarioID = 0 Then
                    xDB.Insere_Campo("horario_id", DBNull.Value, TiposCampos.INTEIRO)
                Else
                    xDB.Insere_Campo("horario_id", DadosItensNiveis.HorarioID, TiposCampos.INTEIRO)
                End If
                If DadosItensNiveis.RotaOrdem = 0 Then
                    xDB.Insere_Campo("rota_ordem", DBNull.Value, TiposCampos.INTEIRO)
                Else
                    xDB.Insere_Campo("rota_ordem", DadosItensNiveis.RotaOrdem, TiposCampos.INTEIRO)
                End If
                xDB.Insere_Where("id", ItemNivelID, TiposCampos.INTEIRO, "=")
                xDB.Atualiza()
                rsp = ResultadoGravacaoItensNivelDeAcesso.OK
            End If

            Return rsp

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' The user check runs before the delete is built, so nothing reaches the database for a
    ''' session whose user id is 0. Atualiza's return is read as the affected-row count, and 0
    ''' becomes RegistroNaoEncontrado.
    ''' </summary>
    Public Function ExcluirItemNivel(ItemNivelID As Integer) As ResultadoExclusaoItensNiveisDeAcesso
        Try
            Dim xDB As IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
            Dim result As Integer

            If minhaSESSAO.DadosUsuario.ID = 0 Then
                Return ResultadoExclusaoItensNiveisDeAcesso.UsuarioNaoEncontrado
            End If

            xDB.Inicia_Delete("niveis_itens")
            xDB.Insere_Where("id", ItemNivelID, TiposCampos.INTEIRO, "=")
            result = xDB.Atualiza()

            If result = 0 Then
                Return ResultadoExclusaoItensNiveisDeAcesso.RegistroNaoEncontrado
            End If

            Return ResultadoExclusaoItensNiveisDeAcesso.OK

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Removes every item of one level in a single statement. A level with no items gives
    ''' RegistroNaoEncontrado, because Atualiza reports 0 rows.
    ''' </summary>
    Public Function ExcluirItemNivelGrupo(NivelID As Integer) As ResultadoExclusaoItensNiveisDeAcesso
        Try
            Dim xDB As IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
            Dim result As Integer

            If minhaSESSAO.DadosUsuario.ID = 0 Then
                Return ResultadoExclusaoItensNiveisDeAcesso.UsuarioNaoEncontrado
            End If

            xDB.Inicia_Delete("Niveis_itens")
            xDB.Insere_Where("Nivel_id", NivelID, TiposCampos.INTEIRO, "=")
            result = xDB.Atualiza()

            If result = 0 Then
                Return ResultadoExclusaoItensNiveisDeAcesso.RegistroNaoEncontrado
            End If

            Return ResultadoExclusaoItensNiveisDeAcesso.OK

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' The integer id is concatenated straight into the SQL text. DadosItensNiveis is filled only
    ''' when a row exists; on False it keeps whatever the caller passed in.
    ''' </summary>
    Public Function LocalizarItemNivel(ItemNivelID As Integer, ByRef DadosItensNiveis As stuNIVEISITENS) As Boolean
        Try
            Dim xDB As IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
            Dim xDT As DataTable

            xDT = xDB.RetornaTabela("SELECT * FROM Niveis_itens WHERE ID = " & ItemNivelID, 0)

            If (xDT.Rows.Count = 0) Then
                Return False
            Else
                LoadData(xDT, DadosItensNiveis)
                xDT.Dispose()
                Return True
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Enum ResultadoExclusaoItensNiveisDeAcesso As Byte
        OK
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    Public Enum ResultadoGravacaoItensNivelDeAcesso As Byte
        OK
        NivelIDVazio
        EquipamentoIDVazio
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    Public Structure stuNIVEISITENS
        Public ID As Integer
        Public NivelID As Integer
        Public EquipamentoID As Integer
        Public HorarioID As Integer
        Public RotaOrdem As Integer
    End Structure

    ''' <summary>
    ''' Reads the first row only. Fields for NULL horario_id or rota_ordem are left unassigned, so a
    ''' reused structure keeps its earlier values there instead of resetting to zero.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuNIVEISITENS)
        With xDT
            Data.ID = CInt(.Rows(0)("id"))
            Data.NivelID = CInt(.Rows(0)("nivel_id"))
            Data.EquipamentoID = CInt(.Rows(0)("equipamento_id"))
            If Not IsDBNull(.Rows(0)("horario_id")) Then Data.HorarioID = CInt(.Rows(0)("horario_id"))
            If Not IsDBNull(.Rows(0)("rota_ordem")) Then Data.RotaOrdem = CInt(.Rows(0)("rota_ordem"))
        End With
    End Sub

    ''' <summary>
    ''' Checks run in sequence and stop at the first failure. For example, NivelID 0 with
    ''' EquipamentoID 0 reports NivelIDVazio, not EquipamentoIDVazio.
    ''' </summary>
    Private Function Checa_Dados(DadosItensNiveis As stuNIVEISITENS, ByRef xDB As IDBConnection) As ResultadoGravacaoItensNivelDeAcesso
        If DadosItensNiveis.NivelID = 0 Then Return ResultadoGravacaoItensNivelDeAcesso.NivelIDVazio
        If DadosItensNiveis.EquipamentoID = 0 Then Return ResultadoGravacaoItensNivelDeAcesso.EquipamentoIDVazio
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoItensNivelDeAcesso.UsuarioNaoEncontrado
        End If

        Return ResultadoGravacaoItensNivelDeAcesso.OK
    End Function

End Class
