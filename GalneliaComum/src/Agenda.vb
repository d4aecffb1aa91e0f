' Agenda entries are created, updated, read and deleted through an IDBConnection from
' Cria_Database, and entries are linked to people through rows in agendas_pessoas. Each write
' method first requires a positive session user ID, then consults RestricoesCadastros for the
' Agenda screen and the action, then runs ChecaDados before building the insert or update field by
' field and calling Atualiza. Deletion removes the agendas_pessoas links before the agenda row
' itself. Reads go through LoadData, which fills a stuAgenda from the first row of the result
' table, and successful writes and deletes are recorded with GeraLog.
Imports System.Text
Imports Galnelia.DBA


Public Class Agenda

    ''' <summary>
    ''' Record passed between callers and the agenda table; a Concluido equal to the default Date
    ''' (Nothing) means no completion date, both when writing and after LoadData.
    ''' </summary>
    Public Structure stuAgenda
        Dim ID As Integer
        Dim [Data] As Date
        Dim Hora As Integer
        Dim Concluido As Date
        Dim Assunto As String
        Dim Texto As String
        Dim ControleReg As ControleDeRegistro
    End Structure

    ''' <summary>
    ''' Session whose DadosUsuario.ID gates every write and fills the audit columns; it is also
    ''' passed to Cria_Database, RestricoesCadastros and GeraLog.
    ''' </summary>
    Private minhaSESSAO As Sessao

    Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

#Region "Enums"

    ''' <summary>
    ''' Outcome of IncluirAgenda and AlteraAgenda; every value except OK and UsuarioNaoEncontrado
    ''' comes from ChecaDados.
    ''' </summary>
    Public Enum ResultadoGravacaoAgenda As Integer
        OK = 0
        DataInvalida = 1
        HoraInvalida = 2
        AssuntoVazio = 3
        AssuntoMuitoExtenso = 4
        TextoMuitoExtenso = 5
        AssuntoCaracInvalidos = 6
        TextoCaracsInvalidos = 7
        UsuarioNaoEncontrado = 8
    End Enum

    Public Enum ResultadoExclusaoAgenda As Byte

        OK = 0
        RegistroNaoEncontrado = 1
        UsuarioNaoEncontrado = 2

    End Enum

#End Region

#Region "Interface para GUI"

    Public Function IncluirAgenda(ByVal DadosAgenda As stuAgenda) As ResultadoGravacaoAgenda

        ' An ID of zero or below stops the insert before any database connection is made.
        If minhaSESSAO.DadosUsuario.ID <= 0 Then Return ResultadoGravacaoAgenda.UsuarioNaoEncontrado

        Dim objRestricoesCadastros As New RestricoesCadastros(minhaSESSAO)

        ' When this check returns True, the method returns OK without validating or inserting
        ' anything.
        If objRestricoesCadastros.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Agenda, RestricoesCadastros.TiposAcao.Incluir) Then
            Return ResultadoGravacaoAgenda.OK
        End If

        Dim DB As IDBConnection = Cria_Database(minhaSESSAO)

        'Faz as validações necessárias
        Dim resDados As ResultadoGravacaoAgenda = ChecaDados(DadosAgenda, DB)

        If resDados <> ResultadoGravacaoAgenda.OK Then
            Return resDados
        End If

        ' ChecaDados has by now replaced a Nothing Assunto or Texto with String.Empty in this
        ' local copy, so the Texto test below sees an empty string rather than Nothing.
        DB.Inicia_Insert("agenda")
        DB.Insere_Campo("data", DadosAgenda.[Data], TiposCampos.DataHora)
        DB.Insere_Campo("hora", DadosAgenda.Hora, TiposCampos.Inteiro)
        DB.Insere_Campo("assunto", DadosAgenda.Assunto, TiposCampos.Texto)
        ' The default Date compares equal to CDate(Nothing), so an unset Concluido leaves the
        ' column out of the insert entirely.
        If (DadosAgenda.Concluido <> CDate(Nothing)) Then
            DB.Insere_Campo("concluido", DadosAgenda.Concluido, TiposCampos.DataHora)
        End If

        ' An empty Texto is stored as DBNull rather than as an empty string, and LoadData maps it
        ' back to String.Empty.
        If String.IsNullOrEmpty(DadosAgenda.Texto) Then
            DB.Insere_Campo("texto", DBNull.Value, TiposCampos.Texto)
        Else
            DB.Insere_Campo("texto", DadosAgenda.Texto, TiposCampos.Texto)
        End If

        DB.Insere_Campo("criacao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
        ' criacao_data comes from Now, the clock of the machine running this code.
        DB.Insere_Campo("criacao_data", Now, TiposCampos.DataHora)
        DB.Atualiza()

        GeraLog(minhaSESSAO, 178, "Data " & DadosAgenda.Data.ToString("dd/MM/yyyy"))

        Return ResultadoGravacaoAgenda.OK

    End Function

    ''' <summary>
    ''' Follows the same gate, validation and field order as IncluirAgenda, but updates the row
    ''' matching ID and fills alteracao_usu_id and alteracao_data instead of the creation columns.
    ''' </summary>
    Public Function AlteraAgenda(ByVal ID As Integer, ByVal DadosAgenda As stuAgenda) As ResultadoGravacaoAgenda

        If minhaSESSAO.DadosUsuario.ID <= 0 Then Return ResultadoGravacaoAgenda.UsuarioNaoEncontrado

        Dim objRestricoesCadastros As New RestricoesCadastros(minhaSESSAO)

        If objRestricoesCadastros.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Agenda, RestricoesCadastros.TiposAcao.Alterar) Then
            Return ResultadoGravacaoAgenda.OK
        End If


        Dim DB As IDBConnection = Cria_Database(minhaSESSAO)

        'Faz as validações necessárias
        Dim resDados As ResultadoGravacaoAgenda = ChecaDados(DadosAgenda, DB)

        If resDados <> ResultadoGravacaoAgenda.OK Then
            Return resDados
        End If

        DB.Inicia_Update("agenda")
        DB.Insere_Where("ID", ID, TiposCampos.Inteiro, "=")
        DB.Insere_Campo("data", DadosAgenda.[Data], TiposCampos.DataHora)
        DB.Insere_Campo("hora", DadosAgenda.Hora, TiposCampos.Inteiro)
        DB.Insere_Campo("assunto", DadosAgenda.Assunto, TiposCampos.Texto)
        ' Because the column is only added when set, an update with the default Concluido leaves
        ' whatever completion date the row already holds.
        If (DadosAgenda.Concluido <> CDate(Nothing)) Then
            DB.Insere_Campo("concluido", DadosAgenda.Concluido, TiposCampos.DataHora)
        End If

        If String.IsNullOrEmpty(DadosAgenda.Texto) Then
            DB.Insere_Campo("texto", DBNull.Value, TiposCampos.Texto)
        Else
            DB.Insere_Campo("texto", DadosAgenda.Texto, TiposCampos.Texto)
        End If

        DB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
        DB.Insere_Campo("alteracao_data", Now, TiposCampos.DataHora)
        DB.Atualiza()

        GeraLog(minhaSESSAO, 180, "Data " & DadosAgenda.Data.ToString("dd/MM/yyyy"))

        Return ResultadoGravacaoAgenda.OK

    End Function

    ''' <summary>
    ''' Returns True and fills DadosAgenda when a row with this id exists; otherwise it returns
    ''' False and leaves DadosAgenda as it was.
    ''' </summary>
    Public Function LocalizarAgenda(ByVal ID As Integer, ByRef DadosAgenda As stuAgenda) As Boolean

        Try
            Dim DB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim AbrangDT As DataTable = DB.RetornaTabela("SELECT * FROM agenda WHERE id = " & ID.ToString, 0)

            ' Rows.Count is converted to Boolean, so any nonzero count counts as found.
            If AbrangDT.Rows.Count Then
                LoadData(AbrangDT, DadosAgenda)
                AbrangDT.Dispose()
                Return True
            End If

            Return False
        Catch ex As Exception
            Throw
        End Try


    End Function

    Public Function ExcluirAgenda(ByVal AgendaID As Integer) As ResultadoExclusaoAgenda

        If minhaSESSAO.DadosUsuario.ID <= 0 Then Return ResultadoExclusaoAgenda.UsuarioNaoEncontrado

        Dim objRestricoesCadastros As New RestricoesCadastros(minhaSESSAO)

        If objRestricoesCadastros.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Agenda, RestricoesCadastros.TiposAcao.Excluir) Then
            Return ResultadoExclusaoAgenda.OK
        End If

        Dim DB As IDBConnection = Cria_Database(minhaSESSAO)

        ' Returns RegistroNaoEncontrado before agendas_pessoas is touched when no agenda row has
        ' this id.
        If DB.TemRegistros("select id from agenda where id =" & AgendaID.ToString, 0) = False Then
            Return ResultadoExclusaoAgenda.RegistroNaoEncontrado
        End If

        ' Link rows are removed first, so no agendas_pessoas row still points at this agenda once
        ' its own row is deleted.
        ExcluiPessoasAgenda(AgendaID)

        DB.Inicia_Delete("agenda")
        DB.Insere_Where("id", AgendaID, TiposCampos.Inteiro, "=")
        DB.Atualiza()

        GeraLog(minhaSESSAO, 179, "ID " & AgendaID)

        Return ResultadoExclusaoAgenda.OK

    End Function

    ''' <summary>
    ''' Inserts one link row; this code does no existence or duplicate check before the insert.
    ''' </summary>
    Public Sub IncluirPessoaAgenda(ByVal PessoaID As Integer, ByVal AgendaID As Integer)

        Dim DB As IDBConnection = Cria_Database(minhaSESSAO)

        DB.Inicia_Insert("agendas_pessoas")
        DB.Insere_Campo("pessoa_id", PessoaID, TiposCampos.Inteiro)
        DB.Insere_Campo("agenda_id", AgendaID, TiposCampos.Inteiro)
        DB.Atualiza()


    End Sub

    ''' <summary>
    ''' Builds a parenthesized, comma-separated list of the agenda ids linked to the person. For
    ''' example, rows 3 and 7 give "(3, 7)", and with no rows it returns an empty string rather than
    ''' "()".
    ''' </summary>
    Public Function RetornaAgendasPessoa(ByVal PessoaID As Integer) As String

        Dim Result As New StringBuilder

        Dim DB As IDBConnection = Cria_Database(minhaSESSAO)
        Dim AgendasDT As DataTable = DB.RetornaTabela("select agenda_id from agendas_pessoas where pessoa_id = " & PessoaID.ToString, 0)

        Using AgendasDT

            If AgendasDT.Rows.Count > 0 Then

                For Each reg As DataRow In AgendasDT.Rows

                    ' The separator goes before every id except the first, detected by the builder
                    ' still being empty.
                    If Result.Length > 0 Then
                        Result.Append(", ")
                    End If

                    Result.Append(reg("agenda_id").ToString)

                Next

                ' Parentheses are added only after the loop, so the length test above sees only
                ' ids and separators.
                Result.Insert(0, "("c)

                Result.Append(")"c)

            End If

        End Using

        Return Result.ToString

    End Function

    ''' <summary>
    ''' Mirror of RetornaAgendasPessoa keyed by agenda: an agenda linked to people 12 and 15 yields
    ''' "(12, 15)", and one with no links yields an empty string.
    ''' </summary>
    Public Function RetornaPessoasAgenda(ByVal AgendaID As Integer) As String

        Dim Result As New StringBuilder

        Dim DB As IDBConnection = Cria_Database(minhaSESSAO)
        Dim PessoasDT As DataTable = DB.RetornaTabela("select pessoa_id from agendas_pessoas where agenda_id = " & AgendaID.ToString, 0)

        Using PessoasDT

            If PessoasDT.Rows.Count > 0 Then

                For Each reg As DataRow In PessoasDT.Rows

                    If Result.Length > 0 Then
                        Result.Append(", ")
                    End If

                    Result.Append(reg("pessoa_id").ToString)

                Next

                Result.Insert(0, "("c)

                Result.Append(")"c)

            End If

        End Using

        Return Result.ToString

    End Function

    ''' <summary>
    ''' Deletes every link for the agenda, and having no links is not an error; ExcluirAgenda calls
    ''' it before deleting the agenda row.
    ''' </summary>
    Public Sub ExcluiPessoasAgenda(ByVal AgendaID As Integer)

        Dim DB As IDBConnection = Cria_Database(minhaSESSAO)

        DB.Inicia_Delete("agendas_pessoas")
        DB.Insere_Where("agenda_id", AgendaID, TiposCampos.Inteiro, "=")
        DB.Atualiza()

    End Sub

#End Region

#Region "Métodos auxiliares    "

    ''' <summary>
    ''' Checks run in a fixed order and the first failure is returned. For example, an entry with a
    ''' 300-character Assunto and a 1985 date gets DataInvalida, not AssuntoMuitoExtenso.
    ''' </summary>
    Private Function ChecaDados(ByRef Dados As stuAgenda, ByVal xDB As IDBConnection) As ResultadoGravacaoAgenda

        ' Dados is ByRef, so these replacements reach the caller's copy and keep Nothing away from
        ' AntiSQLIn and the Length checks.
        If Dados.Assunto Is Nothing Then
            Dados.Assunto = String.Empty
        End If
        If Dados.Texto Is Nothing Then
            Dados.Texto = String.Empty
        End If

        If xDB.AntiSQLIn(Dados.Assunto) Then
            Return ResultadoGravacaoAgenda.AssuntoCaracInvalidos
        End If
        If xDB.AntiSQLIn(Dados.Texto) Then
            Return ResultadoGravacaoAgenda.TextoCaracsInvalidos
        End If

        ' After the normalization above, this catches both a Nothing and an empty Assunto.
        If String.IsNullOrEmpty(Dados.Assunto) Then
            Return ResultadoGravacaoAgenda.AssuntoVazio
        End If

        ' A Hora of 1439 passes, and 1440 returns HoraInvalida.
        If Dados.Hora > 1439 Then
            Return ResultadoGravacaoAgenda.HoraInvalida
        End If

        ' An unset Data (the default Date, year 1) fails here, as does any year before 1990;
        ' 1990-01-01 passes.
        If Dados.Data.Year < 1990 Then
            Return ResultadoGravacaoAgenda.DataInvalida
        End If

        If Dados.Assunto.Length > 255 Then
            Return ResultadoGravacaoAgenda.AssuntoMuitoExtenso
        End If

        ' A Texto that was Nothing is empty by now, so it always passes this limit.
        If Dados.Texto.Length > 1000 Then
            Return ResultadoGravacaoAgenda.TextoMuitoExtenso
        End If

        Return ResultadoGravacaoAgenda.OK

    End Function

    ''' <summary>
    ''' Reads only row 0 of xDT, so callers must pass a table with at least one row. Null audit
    ''' columns leave the matching ControleReg fields as they already were in Data.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuAgenda)

        With xDT

            Data.ID = CInt(.Rows(0)("id"))
            Data.Data = CDate(.Rows(0)("data"))
            ' A null concluido becomes the default Date, the same value IncluirAgenda and
            ' AlteraAgenda treat as unset.
            If (.Rows(0)("concluido") IsNot DBNull.Value) Then
                Data.Concluido = CDate(.Rows(0)("concluido"))
            Else
                Data.Concluido = Nothing
            End If
            Data.Assunto = .Rows(0)("assunto").ToString
            If Not (.Rows(0)("texto") Is DBNull.Value) Then
                Data.Texto = .Rows(0)("texto").ToString
            Else
                Data.Texto = String.Empty
            End If
            Data.Hora = CInt(.Rows(0)("hora"))

            If Not IsDBNull(.Rows(0)("criacao_usu_id")) Then
                Data.ControleReg.CriacaoIDUsuario = CInt(.Rows(0)("criacao_usu_id"))
            End If

            If Not IsDBNull(.Rows(0)("criacao_data")) Then
                Data.ControleReg.CriacaoData = CDate(.Rows(0)("criacao_data"))
            End If

            If Not IsDBNull(.Rows(0)("alteracao_usu_id")) Then
                Data.ControleReg.AlteracaoIDUsuario = CInt(.Rows(0)("alteracao_usu_id"))
            End If

            If Not IsDBNull(.Rows(0)("alteracao_data")) Then
                Data.ControleReg.AlteracaoData = CDate(.Rows(0)("alteracao_data"))
            End If

        End With

    End Sub

#End Region


End Class
