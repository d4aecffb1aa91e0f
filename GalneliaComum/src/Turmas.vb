' Manages classes stored in the turmas table and people's enrolments in them (pessoas_turmas),
' checking each record before it is written. Insert, update and delete first ask
' RestricoesCadastros about the current user, then validate through ChecaDados, check name
' uniqueness, write through the IDBConnection builder calls and log the ID with GeraLog. Every
' method opens its own connection from the shared session held in minhaSESSAO. LoadData is the
' inverse of the write path: IDs stored as NULL come back as 0. Helper methods convert equipment
' lists to and from pipe-separated text and check enrolment limits and service requirements.
Imports Galnelia.DBA

Public Class Turmas

    ''' <summary>
    ''' In-memory copy of one turmas row; HorarioID, InstrutorID and ServicoID use 0 for none, and
    ''' the write methods store any value of 0 or below as NULL.
    ''' </summary>
    Public Structure stuTURMA
        Public ID As Integer
        Public Nome As String
        Public HorarioID As Integer
        Public Equipamentos As String
        Public QuantidadeMaxima As Integer
        Public InstrutorID As Integer
        Public ServicoID As Integer
    End Structure

    Public Enum ResultadoGravacaoTurma
        OK
        NomeVazio
        NomeJaExiste
        NomeCaracteresInvalidos
        QuantidadeMaximaMenorIgualZero
        HorarioVazioComEquipamentos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    Public Enum ResultadoExclusaoTurma
        OK
        RegistrosEmPessoas
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Session passed to the constructor; it supplies the user ID, the system type and the
    ''' connection for every call.
    ''' </summary>
    Private minhaSESSAO As Sessao

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    ''' <summary>
    ''' Returns OK even when nothing is written, because a True answer from
    ''' VerificaRestricaoCadastro ends the method before validation.
    ''' </summary>
    Public Function IncluirTurma(ByVal Dados As stuTURMA) As ResultadoGravacaoTurma
        Dim xRESTRICOES As New RestricoesCadastros(minhaSESSAO)
        If xRESTRICOES.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Turmas, RestricoesCadastros.TiposAcao.Incluir) Then
            Return ResultadoGravacaoTurma.OK
        End If

        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        ' ChecaDados takes Dados by reference, so Nome is already trimmed before the duplicate
        ' check and the insert below use it.
        Dim xRETORNO = ChecaDados(Dados, xDB)
        If xRETORNO <> ResultadoGravacaoTurma.OK Then
            Return xRETORNO
        End If

        ' The duplicate check compares names in upper case, so "Yoga" and " yoga " (after
        ' trimming) count as the same name.
        If xDB.TemRegistros("select id from turmas where ucase(nome) = '" & Dados.Nome.ToUpper & "'", 0) Then
            Return ResultadoGravacaoTurma.NomeJaExiste
        End If

        xDB.Inicia_Insert("turmas")
        xDB.Insere_Campo("nome", Dados.Nome, TiposCampos.Texto)
        If Dados.HorarioID > 0 Then
            xDB.Insere_Campo("horario_id", Dados.HorarioID, TiposCampos.Inteiro)
        Else
            xDB.Insere_Campo("horario_id", DBNull.Value, TiposCampos.Inteiro)
        End If
        xDB.Insere_Campo("equipamentos", Dados.Equipamentos, TiposCampos.Texto)
        xDB.Insere_Campo("quantidade_max", Dados.QuantidadeMaxima, TiposCampos.Inteiro)
        If Dados.InstrutorID > 0 Then
            xDB.Insere_Campo("instrutor_id", Dados.InstrutorID, TiposCampos.Inteiro)
        Else
            xDB.Insere_Campo("instrutor_id", DBNull.Value, TiposCampos.Inteiro)
        End If
        If Dados.ServicoID > 0 Then
            xDB.Insere_Campo("servico_id", Dados.ServicoID, TiposCampos.Inteiro)
        Else
            xDB.Insere_Campo("servico_id", DBNull.Value, TiposCampos.Inteiro)
        End If
        xDB.Atualiza()

        ' Reads the ID just generated in turmas so the log entry names the new row.
        GeraLog(minhaSESSAO, 163, "ID " & xDB.RetornaUltimoID("turmas", "").ToString)

        Return xRETORNO
    End Function

    ''' <summary>
    ''' Same checks and field rules as IncluirTurma, but it updates the row whose id is xID.
    ''' </summary>
    Public Function AlterarTurma(xID As Integer, ByVal Dados As stuTURMA) As ResultadoGravacaoTurma
        Dim xRESTRICOES As New RestricoesCadastros(minhaSESSAO)
        If xRESTRICOES.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Turmas, RestricoesCadastros.TiposAcao.Alterar) Then
            Return ResultadoGravacaoTurma.OK
        End If

        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        Dim xRETORNO = ChecaDados(Dados, xDB)
        If xRETORNO <> ResultadoGravacaoTurma.OK Then
            Return xRETORNO
        End If

        ' Excludes the row being edited, so saving a class under its own name is not reported as a
        ' duplicate.
        If xDB.TemRegistros("select id from turmas where ucase(nome) = '" & Dados.Nome.ToUpper & "' and id <> " & xID.ToString, 0) Then
            Return ResultadoGravacaoTurma.NomeJaExiste
        End If

        xDB.Inicia_Update("turmas")
        xDB.Insere_Campo("nome", Dados.Nome, TiposCampos.Texto)
        If Dados.HorarioID > 0 Then
            xDB.Insere_Campo("horario_id", Dados.HorarioID, TiposCampos.Inteiro)
        Else
            xDB.Insere_Campo("horario_id", DBNull.Value, TiposCampos.Inteiro)
        End If
        xDB.Insere_Campo("equipamentos", Dados.Equipamentos, TiposCampos.Texto)
        xDB.Insere_Campo("quantidade_max", Dados.QuantidadeMaxima, TiposCampos.Inteiro)
        If Dados.InstrutorID > 0 Then
            xDB.Insere_Campo("instrutor_id", Dados.InstrutorID, TiposCampos.Inteiro)
        Else
            xDB.Insere_Campo("instrutor_id", DBNull.Value, TiposCampos.Inteiro)
        End If
        If Dados.ServicoID > 0 Then
            xDB.Insere_Campo("servico_id", Dados.ServicoID, TiposCampos.Inteiro)
        Else
            xDB.Insere_Campo("servico_id", DBNull.Value, TiposCampos.Inteiro)
        End If
        xDB.Insere_Where("id", xID, TiposCampos.Inteiro, "=")

        ' Atualiza returns the number of rows affected, so 0 means no turma has this id.
        If xDB.Atualiza = 0 Then
            Return ResultadoGravacaoTurma.RegistroNaoEncontrado
        End If

        GeraLog(minhaSESSAO, 164, "ID " & xID.ToString)

        Return xRETORNO
    End Function

    Public Function ExcluirTurma(xID As Integer) As ResultadoExclusaoTurma
        Dim xRESTRICOES As New RestricoesCadastros(minhaSESSAO)
        If xRESTRICOES.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Turmas, RestricoesCadastros.TiposAcao.Excluir) Then
            Return ResultadoExclusaoTurma.OK
        End If

        ' Unlike the save paths, delete does its own user check because it does not call
        ' ChecaDados.
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoExclusaoTurma.UsuarioNaoEncontrado
        End If

        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        ' Deletion is refused while any person is still enrolled in the class.
        If xDB.TemRegistros("select turma_id from pessoas_turmas where turma_id = " & xID.ToString, 0) Then
            Return ResultadoExclusaoTurma.RegistrosEmPessoas
        End If

        xDB.Inicia_Delete("turmas")
        xDB.Insere_Where("id", xID, TiposCampos.Inteiro, "=")

        If xDB.Atualiza = 0 Then
            Return ResultadoExclusaoTurma.RegistroNaoEncontrado
        End If

        GeraLog(minhaSESSAO, 165, "ID " & xID.ToString)

        Return ResultadoExclusaoTurma.OK
    End Function

    ''' <summary>
    ''' Fills Dados through LoadData and returns True only when a row with this id exists; Dados is
    ''' left untouched otherwise.
    ''' </summary>
    Public Function LocalizarTurma(xID As Integer, ByRef Dados As stuTURMA) As Boolean
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        Using xTABELA As DataTable = xDB.RetornaTabela("select * from turmas where id = " & xID.ToString, 0)
            If xTABELA.Rows.Count > 0 Then
                LoadData(xTABELA.Rows(0), Dados)
                Return True
            End If
        End Using
        Return False
    End Function

    ''' <summary>
    ''' Maps NULL columns back to 0 or an empty string, matching the NULLs written for IDs of 0 or
    ''' below.
    ''' </summary>
    Private Sub LoadData(dr As DataRow, ByRef Dados As stuTURMA)
        Dados.ID = dr("id")
        Dados.Nome = dr("nome").ToString
        If dr("horario_id") IsNot DBNull.Value Then
            Dados.HorarioID = dr("horario_id")
        Else
            Dados.HorarioID = 0
        End If
        If dr("equipamentos") IsNot DBNull.Value Then
            Dados.Equipamentos = dr("equipamentos").ToString
        Else
            Dados.Equipamentos = String.Empty
        End If
        Dados.QuantidadeMaxima = dr("quantidade_max")
        If dr("instrutor_id") IsNot DBNull.Value Then
            Dados.InstrutorID = dr("instrutor_id")
        Else
            Dados.InstrutorID = 0
        End If
        If dr("servico_id") IsNot DBNull.Value Then
            Dados.ServicoID = dr("servico_id")
        Else
            Dados.ServicoID = 0
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order and the first failure is returned: user, empty name, characters flagged
    ''' by AntiSQLIn, quantity, then schedule versus equipment.
    ''' </summary>
    Private Function ChecaDados(ByRef Dados As stuTURMA, xDB As IDBConnection) As ResultadoGravacaoTurma
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoTurma.UsuarioNaoEncontrado
        End If

        ' Trims only when a value is present, so a Nothing name falls through to the NomeVazio
        ' check instead of throwing.
        If Not String.IsNullOrEmpty(Dados.Nome) Then
            Dados.Nome = Dados.Nome.Trim
        End If

        If String.IsNullOrEmpty(Dados.Nome) Then
            Return ResultadoGravacaoTurma.NomeVazio
        End If

        If xDB.AntiSQLIn(Dados.Nome) Then
            Return ResultadoGravacaoTurma.NomeCaracteresInvalidos
        End If

        If Dados.QuantidadeMaxima <= 0 Then
            Return ResultadoGravacaoTurma.QuantidadeMaximaMenorIgualZero
        End If

        ' Equipment may only be listed when a schedule is set; HorarioID 0 with Equipamentos "3|7"
        ' gives HorarioVazioComEquipamentos.
        If Dados.HorarioID = 0 And Not String.IsNullOrEmpty(Dados.Equipamentos) Then
            Return ResultadoGravacaoTurma.HorarioVazioComEquipamentos
        End If

        Return ResultadoGravacaoTurma.OK
    End Function

    ''' <summary>
    ''' Returns 0 when AntiSQLIn flags the name or no row matches; this lookup compares names
    ''' exactly, without the upper-case comparison used by the duplicate check.
    ''' </summary>
    Public Function RetornaID(Nome As String) As Integer
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        If xDB.AntiSQLIn(Nome) Then Return 0

        Using xTABELA As DataTable = xDB.RetornaTabela("select id from turmas where nome = '" & Nome & "'", 0)
            If xTABELA.Rows.Count > 0 Then
                Return xTABELA.Rows(0)("id")
            End If
        End Using

        Return 0
    End Function

    Public Function RetornaNome(xID As Integer) As String
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        Using xTABELA As DataTable = xDB.RetornaTabela("select nome from turmas where id = " & xID.ToString, 0)
            If xTABELA.Rows.Count > 0 Then
                Return xTABELA.Rows(0)("nome").ToString
            End If
        End Using
        Return String.Empty
    End Function

    ''' <summary>
    ''' Joins the IDs with "|", so {3, 7} becomes "3|7" and an empty list becomes "".
    ''' </summary>
    Public Function ListaEquipsToString(Equips As List(Of Integer)) As String
        If Equips.Count = 0 Then Return ""

        Dim lista As List(Of String) = New List(Of String)

        For Each e As Integer In Equips
            lista.Add(e.ToString)
        Next

        Return String.Join("|", lista.ToArray)
    End Function

    ''' <summary>
    ''' Inverse of ListaEquipsToString: "3|7" becomes {3, 7}, and Nothing or "" gives an empty list.
    ''' </summary>
    Public Function EquipsStringToLista(Equips As String) As List(Of Integer)
        Dim lista As List(Of Integer) = New List(Of Integer)

        If String.IsNullOrEmpty(Equips) Then Return lista

        Dim vetor() As String = Equips.Split("|")
        Dim x As String

        For Each x In vetor
            ' Each piece is converted implicitly from String to Integer as it is added.
            lista.Add(x)
        Next

        Return lista
    End Function

    ''' <summary>
    ''' Removes every class enrolment of the person in a single delete.
    ''' </summary>
    Public Sub ExcluirPessoasTurmas(PessoaID As Integer)
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        xDB.Inicia_Delete("pessoas_turmas")
        xDB.Insere_Where("pessoa_id", PessoaID, TiposCampos.Inteiro, "=")
        xDB.Atualiza()
    End Sub

    Public Sub IncluirPessoaTurma(PessoaID As Integer, TurmaID As Integer)
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        ' Does nothing if the person is already in this class, so repeated calls add no duplicate
        ' rows.
        If xDB.TemRegistros("select turma_id from pessoas_turmas where turma_id = " & TurmaID.ToString & " and pessoa_id = " & PessoaID.ToString, 0) Then
            Exit Sub
        End If

        xDB.Inicia_Insert("pessoas_turmas")
        xDB.Insere_Campo("pessoa_id", PessoaID, TiposCampos.Inteiro)
        xDB.Insere_Campo("turma_id", TurmaID, TiposCampos.Inteiro)
        xDB.Atualiza()
    End Sub

    ''' <summary>
    ''' Builds a parenthesised, comma-separated list of the person's class IDs, for example "(3,
    ''' 5)", or "" when the person has no enrolments.
    ''' </summary>
    Public Function RetornaTurmasPessoa(PessoaID As Integer) As String
        Dim xSTRING As New Text.StringBuilder
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        Using xTABELA As DataTable = xDB.RetornaTabela("select turma_id from pessoas_turmas where pessoa_id = " & PessoaID.ToString, 0)
            If xTABELA.Rows.Count > 0 Then
                Dim xRow As DataRow

                For Each xRow In xTABELA.Rows
                    If xSTRING.Length > 0 Then
                        xSTRING.Append(", ")
                    End If

                    xSTRING.Append(xRow("turma_id").ToString)
                Next

                ' The parentheses are added only after the loop, so that the Length test inside it
                ' detects the first item correctly.
                xSTRING.Insert(0, "("c)
                xSTRING.Append(")"c)
            End If
        End Using

        Return xSTRING.ToString
    End Function

    ''' <summary>
    ''' Returns False when the class is full without counting this person. With quantidade_max 10,
    ''' ten other people give False, while nine others plus this person already enrolled give True.
    ''' </summary>
    Public Function VerificaLimiteTurma(TurmaID As Integer, PessoaID As Integer) As Boolean
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        Dim xMAX As Integer = 0

        Using xTABELA As DataTable = xDB.RetornaTabela("select quantidade_max from turmas where id = " & TurmaID.ToString, 0)
            If xTABELA.Rows.Count > 0 Then
                ' If the class id is not found, xMAX stays 0 and the count test below returns
                ' False.
                xMAX = xTABELA.Rows(0)("quantidade_max")
            End If
        End Using

        ' A count query always returns one row, so Rows(0) is present even when the class has no
        ' enrolments.
        Using xTABELA As DataTable = xDB.RetornaTabela("select count(pessoa_id) as c from pessoas_turmas where turma_id = " & TurmaID.ToString & " and pessoa_id <> " & PessoaID.ToString, 0)
            If CInt(xTABELA.Rows(0)("c")) >= xMAX Then Return False
        End Using

        Return True
    End Function

    ''' <summary>
    ''' Returns True when the class has no service; otherwise the person, or the person found for
    ''' them below, must have a pessoas_servicos row for that service.
    ''' </summary>
    Public Function VerificaServicoTurma(TurmaID As Integer, PessoaID As Integer) As Boolean
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        Dim xSERVICO As Integer = 0

        Using xTABELA As DataTable = xDB.RetornaTabela("select servico_id from turmas where id = " & TurmaID.ToString, 0)
            If xTABELA.Rows.Count > 0 Then
                If xTABELA.Rows(0)("servico_id") IsNot DBNull.Value Then
                    xSERVICO = xTABELA.Rows(0)("servico_id")
                End If
            End If
        End Using

        If xSERVICO > 0 Then
            ' Except under the two AcademiaNet system types, a person listed as a dependente_id is
            ' checked through the pessoa_id linked to them in pessoas_dependentes.
            If minhaSESSAO.TipoSistema <> TiposSistema.AcademiaNet And minhaSESSAO.TipoSistema <> TiposSistema.ServicodeComunicacaoOnlineAcademiaNet Then
                Using xTABELA As DataTable = xDB.RetornaTabela("select pessoa_id from pessoas_dependentes where dependente_id = " & PessoaID.ToString, 0)
                    If xTABELA.Rows.Count > 0 Then
                        ' PessoaID is passed by value, so replacing it here only changes which
                        ' person the service query below checks.
                        PessoaID = xTABELA.Rows(0)("pessoa_id")
                    End If
                End Using
            End If

            Using xTABELA As DataTable = xDB.RetornaTabela("select pessoa_id from pessoas_servicos where pessoa_id = " & PessoaID.ToString & " and servico_id = " & xSERVICO.ToString, 0)
                If xTABELA.Rows.Count = 0 Then Return False
            End Using
        End If

        Return True
    End Function

End Class
