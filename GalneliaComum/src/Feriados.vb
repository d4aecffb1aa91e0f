' Maintains the feriados table of holiday dates and its feriados_empresas links to companies, and
' answers whether a date is a holiday for a given company. Every write first asks
' RestricoesCadastros, then validates with Checa_Dados. Writes then check for the row's existence
' or a duplicate date, update the database, and log through GeraLog. A True restriction result
' ends the call with OK and nothing is written. Dates are kept unique by these checks, so lookups
' by date read only the first matching row. EFeriado treats a holiday with no company links as
' applying to every company, and a linked holiday as applying only to the companies it is linked
' to.
Option Strict On
Option Explicit On
Imports Galnelia.DBA
Imports System.Text

Public Class Feriados
    'INTERFACE DE DADOS DA CLASS ********************************************************************************
    Public Enum ResultadoGravacaoFeriado As Byte
        OK
        DataVazia
        DataJaExistente
        DescricaoCaracsInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    Public Enum ResultadoExclusaoFeriado As Byte
        OK
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Data is the key for LocalizarFeriado by date, RetornaID and EFeriado; ID is used by
    ''' alteration, exclusion and the company links.
    ''' </summary>
    Public Structure stuFERIADO
        Public ID As Integer
        Public Data As Date
        Public Descricao As String
    End Structure

    'DECLARACAO DE VARIAVEIS ************************************************************************************

    Private minhaSESSAO As Sessao

    'METODOS DA CLASSE ******************************************************************************************
    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

#Region "FUNCOES PUBLICAS"

    Public Function IncluirFeriado(ByVal DadosFeriado As stuFERIADO) As ResultadoGravacaoFeriado
        Try
            ' The restriction check comes before validation; when it returns True the method
            ' returns OK without inserting or logging.
            If New RestricoesCadastros(minhaSESSAO).VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Feriados, RestricoesCadastros.TiposAcao.Incluir) Then
                Return ResultadoGravacaoFeriado.OK
            End If


            Dim wFER As ResultadoGravacaoFeriado
            Dim wDB As IDBConnection
            wDB = Cria_Database(minhaSESSAO)
            wFER = Checa_Dados(DadosFeriado, wDB)
            If wFER <> ResultadoGravacaoFeriado.OK Then
                Return wFER
            End If

            ' DataSQL formats the date for the query text; any existing row on that date blocks
            ' the insert.
            If wDB.TemRegistros("SELECT ID FROM feriados WHERE data = " & wDB.DataSQL(DadosFeriado.Data), 0) Then
                wFER = ResultadoGravacaoFeriado.DataJaExistente
            Else
                wDB.Inicia_Insert("feriados")
                wDB.Insere_Campo("data", DadosFeriado.Data, TiposCampos.Data)
                wDB.Insere_Campo("descricao", DadosFeriado.Descricao, TiposCampos.Texto)
                wDB.Atualiza()
                wFER = ResultadoGravacaoFeriado.OK

                ' RetornaID is called after Atualiza, so the lookup by date finds the new row and
                ' its ID goes into the log text.
                GeraLog(minhaSESSAO, 28, "ID " & RetornaID(DadosFeriado.Data))

            End If

            Return wFER
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function AlterarFeriado(ByVal FeriadoID As Integer, ByVal DadosFeriado As stuFERIADO) As ResultadoGravacaoFeriado
        Try
            If New RestricoesCadastros(minhaSESSAO).VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Feriados, RestricoesCadastros.TiposAcao.Alterar) Then
                Return ResultadoGravacaoFeriado.OK
            End If

            Dim wDB As IDBConnection
            Dim wFER As ResultadoGravacaoFeriado

            wDB = Cria_Database(minhaSESSAO)

            wFER = Checa_Dados(DadosFeriado, wDB)
            If wFER <> ResultadoGravacaoFeriado.OK Then
                Return wFER
            End If

            ' Checked after Checa_Dados, so invalid data is reported before a missing ID.
            If (Not wDB.TemRegistros("SELECT ID FROM feriados WHERE ID = " & FeriadoID, 0)) Then
                wFER = ResultadoGravacaoFeriado.RegistroNaoEncontrado
            End If

            Dim wTem As Boolean
            If wFER = ResultadoGravacaoFeriado.OK Then
                ' ID <> FeriadoID leaves out the row being edited. Saving holiday 7 with its own
                ' unchanged date is therefore no duplicate; only another holiday on the same date
                ' is.
                wTem = wDB.TemRegistros("SELECT ID FROM feriados WHERE ID <> " & FeriadoID & " AND data = " & wDB.DataSQL(DadosFeriado.Data), 0)
                If wTem Then
                    wFER = ResultadoGravacaoFeriado.DataJaExistente
                End If
            End If

            If wFER = ResultadoGravacaoFeriado.OK Then
                ' Both date and description are rewritten; the row is chosen by FeriadoID, not by
                ' DadosFeriado.ID.
                wDB.Inicia_Update("feriados")
                wDB.Insere_Campo("descricao", DadosFeriado.Descricao, TiposCampos.Texto)
                wDB.Insere_Campo("data", DadosFeriado.Data, TiposCampos.Data)
                wDB.Insere_Where("id", FeriadoID, TiposCampos.Inteiro, "=")
                wDB.Atualiza()
                GeraLog(minhaSESSAO, 29, "ID " & FeriadoID)
                Return ResultadoGravacaoFeriado.OK

            End If
            Return wFER

        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function ExcluirFeriado(ByVal FeriadoID As Integer) As ResultadoExclusaoFeriado
        Try
            ' Same restriction pattern as inclusion: a True result returns OK and nothing is
            ' deleted.
            If New RestricoesCadastros(minhaSESSAO).VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Feriados, RestricoesCadastros.TiposAcao.Excluir) Then
                Return ResultadoExclusaoFeriado.OK
            End If

            Dim wAfeta As Integer
            Dim wDB As IDBConnection
            Dim wUSER As Usuarios.stuUSUARIOS


            wDB = Cria_Database(minhaSESSAO)

            wUSER = minhaSESSAO.DadosUsuario
            If wUSER.ID = 0 Then
                Return ResultadoExclusaoFeriado.UsuarioNaoEncontrado
            End If

            ' Links are deleted before the holiday so that no feriados_empresas row is left with
            ' the removed holiday's ID; the count from this step is overwritten by the next
            ' Atualiza.
            wDB.Inicia_Delete("feriados_empresas")
            wDB.Insere_Where("feriado_id", FeriadoID, TiposCampos.Inteiro, "=")
            wAfeta = wDB.Atualiza()

            wDB.Inicia_Delete("feriados")
            wDB.Insere_Where("id", FeriadoID, TiposCampos.Inteiro, "=")
            wAfeta = wDB.Atualiza()

            ' Only the feriados delete count decides RegistroNaoEncontrado; by then the link
            ' delete for this ID has already run.
            If wAfeta = 0 Then
                Return ResultadoExclusaoFeriado.RegistroNaoEncontrado
            End If

            GeraLog(minhaSESSAO, 30, "ID " & FeriadoID)
            Return ResultadoExclusaoFeriado.OK

        Catch ex As Exception
            Throw
        End Try
    End Function

    'Função de localização
    Public Function LocalizarFeriado(ByVal Data As Date, ByRef DadosFeriado As stuFERIADO) As Boolean
        Try
            Dim wDB As IDBConnection
            Dim wDT As DataTable
            wDB = Cria_Database(minhaSESSAO)
            ' Looks up by date; only the first row is loaded, relying on the uniqueness kept by
            ' the write methods.
            wDT = wDB.RetornaTabela("SELECT * FROM feriados WHERE data = " & wDB.DataSQL(Data), 0)
            If wDT.Rows.Count <> 0 Then
                LoadData(wDT, DadosFeriado)
                wDT.Dispose()
                Return True
            Else
                Return False
            End If

        Catch ex As Exception

            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 when no holiday falls on the date.
    ''' </summary>
    Public Function RetornaID(ByVal Data As Date) As Integer
        Dim I As Integer = 0
        Try
            Dim wDB As IDBConnection
            Dim wDT As DataTable
            wDB = Cria_Database(minhaSESSAO)
            wDT = wDB.RetornaTabela("SELECT ID FROM feriados WHERE data = " & wDB.DataSQL(Data), 0)
            If wDT.Rows.Count <> 0 Then
                I = CInt(wDT.Rows(0)(0))
            End If
            wDT.Dispose()
            Return I
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns the default Date, Date.MinValue, when no row has this ID; that is the same value
    ''' Checa_Dados treats as an empty date.
    ''' </summary>
    Public Function RetornaData(ByVal FeriadoID As Integer) As Date
        Dim I As Date
        Try
            Dim wDB As IDBConnection
            Dim wDT As DataTable
            wDB = Cria_Database(minhaSESSAO)
            wDT = wDB.RetornaTabela("SELECT data FROM feriados WHERE id = " & FeriadoID, 0)
            If wDT.Rows.Count <> 0 Then
                I = CDate(wDT.Rows(0)(0))
            End If
            wDT.Dispose()
            Return I
        Catch ex As Exception
            Throw
        End Try
    End Function


    ''' <summary>
    ''' Same as the by-date overload but keyed on the row ID; DadosFeriado is left untouched when
    ''' False is returned.
    ''' </summary>
    Public Function LocalizarFeriado(ByVal FeriadoID As Integer, ByRef DadosFeriado As stuFERIADO) As Boolean
        Try
            Dim wDB As IDBConnection
            Dim wDT As DataTable
            wDB = Cria_Database(minhaSESSAO)
            wDT = wDB.RetornaTabela("SELECT * FROM feriados WHERE ID = " & FeriadoID, 0)
            If wDT.Rows.Count <> 0 Then
                LoadData(wDT, DadosFeriado)
                wDT.Dispose()
                Return True
            Else
                Return False
            End If

        Catch ex As Exception

            Throw
        End Try
    End Function

    ''' <summary>
    ''' Adds one feriados_empresas row; the code does not check whether the same pair already
    ''' exists.
    ''' </summary>
    Public Function IncluiFeriadosEmpresas(ByVal FeriadoID As Integer, ByVal EmpresaID As Integer) As Boolean
        Dim wDB As IDBConnection
        Dim wRes As Integer
        wDB = Cria_Database(minhaSESSAO)
        wDB.Inicia_Insert("feriados_empresas")
        wDB.Insere_Campo("feriado_id", FeriadoID, TiposCampos.Inteiro)
        wDB.Insere_Campo("empresa_id", EmpresaID, TiposCampos.Inteiro)
        wRes = wDB.Atualiza()
        If wRes = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Removes only the link for this holiday and company pair; the overload below removes every
    ''' link of the holiday.
    ''' </summary>
    Public Function ApagaFeriadosEmpresas(ByVal FeriadoID As Integer, ByVal EmpresaID As Integer) As Boolean
        Dim wDB As IDBConnection
        Dim wRes As Integer
        wDB = Cria_Database(minhaSESSAO)
        wDB.Inicia_Delete("feriados_empresas")
        wDB.Insere_Where("feriado_id", FeriadoID, TiposCampos.Inteiro, "=")
        wDB.Insere_Where("empresa_id", EmpresaID, TiposCampos.Inteiro, "=")
        wRes = wDB.Atualiza()
        If wRes = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Runs the same delete that ExcluirFeriado performs before removing the holiday itself.
    ''' </summary>
    Public Function ApagaFeriadosEmpresas(ByVal FeriadoID As Integer) As Boolean
        Dim wDB As IDBConnection
        Dim wRes As Integer
        wDB = Cria_Database(minhaSESSAO)
        wDB.Inicia_Delete("feriados_empresas")
        wDB.Insere_Where("feriado_id", FeriadoID, TiposCampos.Inteiro, "=")
        wRes = wDB.Atualiza()
        If wRes = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds a parenthesised, comma-separated list of company IDs. For example, rows 3, 7 and 9
    ''' give "(3, 7, 9)", a single row 4 gives "(4)", and no rows give an empty string without
    ''' parentheses.
    ''' </summary>
    Public Function RetornaLigacoesEmpresas(ByVal FeriadoID As Integer) As String
        Dim I As Integer
        Dim wSTR As StringBuilder

        wSTR = New StringBuilder()
        Dim wDB As IDBConnection
        Dim wDT As DataTable
        wDB = Cria_Database(minhaSESSAO)
        wDT = wDB.RetornaTabela("SELECT empresa_id FROM feriados_empresas  WHERE feriado_id = " & FeriadoID, 0)
        If wDT.Rows.Count <> 0 Then
            wSTR.Append("(")
            For I = 0 To wDT.Rows.Count - 1
                wSTR.Append(CStr(wDT.Rows(I)(0)))
                ' The separator is appended after every item except the last.
                If I <> wDT.Rows.Count - 1 Then
                    wSTR.Append(", ")
                End If
            Next
            wSTR.Append(")")
        End If
        Return wSTR.ToString()
    End Function

    ''' <summary>
    ''' Each IncluirFeriado call goes through the restriction, validation and duplicate-date checks,
    ''' and its result is discarded. A year that already has one of these dates keeps the old row,
    ''' and the remaining dates are still attempted.
    ''' </summary>
    Public Sub IncluirFeriadosPadroes(ByVal Ano As Integer)
        Dim wFERIADO As stuFERIADO
        wFERIADO = New stuFERIADO

        ' The dates are built from year, month and day, so they do not depend on the current
        ' culture. For example, New Date(2024, 4, 21) is 21 April.
        wFERIADO.Data = New Date(Ano, 1, 1)
        ' 1 January and 25 December are added for every language, with their descriptions passed
        ' through TraduzPalavra.
        wFERIADO.Descricao = minhaSESSAO.TraduzPalavra("Confraternização Universal", False, False)
        IncluirFeriado(wFERIADO)

        ' These dates are added only when the session language is Portuguese, and their
        ' descriptions are fixed rather than translated.
        If minhaSESSAO.Idioma = Idiomas.Portugues Then
            wFERIADO.Data = New Date(Ano, 4, 21)
            wFERIADO.Descricao = "Tiradentes"
            IncluirFeriado(wFERIADO)

            wFERIADO.Data = New Date(Ano, 5, 1)
            wFERIADO.Descricao = "Dia do Trabalho"
            IncluirFeriado(wFERIADO)

            wFERIADO.Data = New Date(Ano, 9, 7)
            wFERIADO.Descricao = "Independência"
            IncluirFeriado(wFERIADO)

            wFERIADO.Data = New Date(Ano, 10, 12)
            wFERIADO.Descricao = "Nossa Senhora de Aparecida"
            IncluirFeriado(wFERIADO)

            wFERIADO.Data = New Date(Ano, 11, 2)
            wFERIADO.Descricao = "Finados"
            IncluirFeriado(wFERIADO)

            wFERIADO.Data = New Date(Ano, 11, 15)
            wFERIADO.Descricao = "Proclamação da República"
            IncluirFeriado(wFERIADO)

        End If

        wFERIADO.Data = New Date(Ano, 12, 25)
        wFERIADO.Descricao = minhaSESSAO.TraduzPalavra("Natal", False, False)
        IncluirFeriado(wFERIADO)
    End Sub

    ''' <summary>
    ''' No feriados row on the date gives False. A holiday with no company links gives True for any
    ''' EmpresaID. With links, only a listed company gets True. For a holiday linked to companies 2
    ''' and 5, EmpresaID 5 gives True, while 3 or the default 0 gives False.
    ''' </summary>
    Public Function EFeriado(ByVal Data As Date, Optional ByVal EmpresaID As Integer = 0) As Boolean


        Try
            Dim I As Integer

            Dim wDB As IDBConnection
            Dim wDT As DataTable
            wDB = Cria_Database(minhaSESSAO)
            ' Only the first holiday row for the date is considered; its ID selects the links.
            wDT = wDB.RetornaTabela("SELECT id FROM feriados WHERE data = " & wDB.DataSQL(Data), 0)
            If wDT.Rows.Count <> 0 Then
                EFeriado = True
                wDT = wDB.RetornaTabela("SELECT empresa_id FROM feriados_empresas WHERE feriado_id = " & CStr(wDT.Rows(0)(0)), 0)
                If wDT.Rows.Count <> 0 Then
                    ' Once any link exists the holiday is no longer general, so the result starts
                    ' as False until a matching company is found.
                    EFeriado = False
                    For I = 0 To wDT.Rows.Count - 1
                        If CInt(wDT.Rows(I)(0)) = EmpresaID Then
                            EFeriado = True
                            ' Leaves the loop at the first match so that the result stays True.
                            GoTo 1
                        End If
                    Next
                End If
1:
                wDT.Dispose()
            Else
                EFeriado = False
            End If
        Catch ex As Exception

            Throw
        End Try
    End Function

#End Region

#Region "FUNCOES PRIVADAS"

    ''' <summary>
    ''' Reads only the first row. A null descricao leaves Data.Descricao as it was before the call
    ''' instead of clearing it.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuFERIADO)
        With xDT
            Data.ID = CInt(.Rows(0)("id"))
            Data.Data = CDate(.Rows(0)("data"))
            If Not IsDBNull(.Rows(0)("descricao")) Then
                Data.Descricao = CStr(.Rows(0)("descricao"))
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns at the first failure, in this order: Date.MinValue gives DataVazia, AntiSQLIn
    ''' returning True gives DescricaoCaracsInvalidos, and a session user ID of 0 gives
    ''' UsuarioNaoEncontrado.
    ''' </summary>
    Private Function Checa_Dados(ByVal DadosFeriado As stuFERIADO, ByRef xDB As IDBConnection) As ResultadoGravacaoFeriado
        If DadosFeriado.Data = Date.MinValue Then Return ResultadoGravacaoFeriado.DataVazia

        If xDB.AntiSQLIn(DadosFeriado.Descricao) Then Return ResultadoGravacaoFeriado.DescricaoCaracsInvalidos

        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoFeriado.UsuarioNaoEncontrado
        End If

        Return ResultadoGravacaoFeriado.OK
    End Function

#End Region

End Class
