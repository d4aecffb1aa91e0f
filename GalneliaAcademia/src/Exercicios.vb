' Stores, loads and deletes exercise records in the exercicios table, along with their photo and
' video files in exercicios_arquivos, all through the session passed to the constructor. Saving
' runs a permission check, then ChecaDados, then the exercise row, and then the file rows. Loading
' is split in two steps. LocalizarExercicio fills only the exercise fields and the media metadata.
' CarregaArquivos later copies the file bytes into that same list, matching each row by Ordem.
' Deletion first refuses any exercise that a workout sheet item still uses.
Imports System.Collections.Generic
Imports Galnelia.Comum
Imports Galnelia.DBA

Public Class Exercicios

    ''' <summary>
    ''' Result codes for saving. ChecaDados returns them in the order it tests:
    ''' UsuarioNaoEncontrado, NomeVazio, NomeCaracteresInvalidos, DescricaoCaracteresInvalidos,
    ''' NomeJaExiste, NomeArquivoCaracteresInvalidos.
    ''' </summary>
    Public Enum ResultadoGravacaoExercicio As Integer
        OK
        NomeVazio
        NomeCaracteresInvalidos
        NomeJaExiste
        NomeArquivoCaracteresInvalidos
        DescricaoCaracteresInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    Public Enum ResultadoExclusaoExercicio As Integer
        OK
        RegistrosEmFichaDeTreinos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    Public Enum TipoMidia As Byte
        Foto
        Video
    End Enum

    Public Enum TipoExecucao As Byte
        PorRepeticoes
        PorTempo
    End Enum

    ''' <summary>
    ''' Tells the save which file rows to touch. Incluir inserts a row, AlteraMeta rewrites order,
    ''' name and type, and AlteraDados rewrites only the bytes. The save ignores Nada entries.
    ''' </summary>
    Public Enum AcaoArquivo As Byte
        Nada
        Incluir
        AlteraMeta
        AlteraDados
    End Enum

    ''' <summary>
    ''' Id 0 means a new exercise when passed to the private save. ListaExcluir holds
    ''' exercicios_arquivos row ids to delete during the save.
    ''' </summary>
    Public Structure stExercicio
        Dim Id As Integer
        Dim Nome As String
        Dim Descricao As String
        Dim Alongamento As Boolean
        Dim TipoExecucao As TipoExecucao
        Dim Midia As List(Of stMidia)
        Dim ControleReg As Comum.ControleDeRegistro
        Dim ListaExcluir As List(Of Integer)
    End Structure

    ''' <summary>
    ''' Id is the exercicios_arquivos row id. Ordem is the key that CarregaArquivos uses to attach
    ''' bytes to an entry already in a list.
    ''' </summary>
    Public Structure stMidia
        Dim Id As Integer
        Dim Dados() As Byte
        Dim Nome As String
        Dim Ordem As Integer
        Dim Tipo As TipoMidia
        Dim Acao As AcaoArquivo
    End Structure

    Private _sessao As Sessao
    ''' <summary>
    ''' Response timeout set on the connection before the file queries, which carry binary data.
    ''' </summary>
    Private Const _timeOutARQUIVOS As Integer = 10000

    Public Sub New(DLLSessao As Sessao)
        _sessao = DLLSessao
    End Sub

    Public Function IncluirExercicio(dados As stExercicio) As ResultadoGravacaoExercicio


        Dim res As New RestricoesCadastros _
            (_sessao)



        ' When the restriction check returns True, the method returns OK without writing anything.
        If res.VerificaRestricaoCadastro(_sessao.DadosUsuario.ID,
                RestricoesCadastros.TiposTelasCadastro.Exercicios,
                RestricoesCadastros.TiposAcao.Incluir) Then
            Return ResultadoGravacaoExercicio.OK
        End If


        ' Forcing Id to 0 makes IncluirAlterarExercicio take its insert branch, whatever Id the
        ' caller sent.
        dados.Id = 0
        Return IncluirAlterarExercicio(dados)

    End Function


    Public Function AlterarExercicio(id As Integer, dados As stExercicio) As ResultadoGravacaoExercicio


        Dim res As New RestricoesCadastros _
            (_sessao)

        If res.VerificaRestricaoCadastro(_sessao.DadosUsuario.ID,
                RestricoesCadastros.TiposTelasCadastro.Exercicios,
                RestricoesCadastros.TiposAcao.Alterar) Then
            Return ResultadoGravacaoExercicio.OK
        End If

        ' A nonzero id selects the update branch. An id with no matching row comes back as
        ' RegistroNaoEncontrado.
        dados.Id = id
        Return IncluirAlterarExercicio(dados)

    End Function


    Public Function ExcluirExercicio(id As Integer) As ResultadoExclusaoExercicio

        Dim res As New Comum.RestricoesCadastros(_sessao)


        If res.VerificaRestricaoCadastro(_sessao.DadosUsuario.ID,
                RestricoesCadastros.TiposTelasCadastro.Exercicios,
                RestricoesCadastros.TiposAcao.Excluir) Then
            Return ResultadoExclusaoExercicio.OK
        End If

        ' A session user ID of 0 is rejected here, after the restriction check and before any
        ' database access.
        If _sessao.DadosUsuario.ID = 0 Then
            Return ResultadoExclusaoExercicio.UsuarioNaoEncontrado
        End If


        Dim Banco As IDBConnection = Cria_Database(_sessao)

        ' VERIFICA SE TEM FICHA DE TREINOS JA QUE NAO TEM RELACIONAMENTO NO BANCO
        Dim sql As String = "select exercicio_id " _
                            & " from fichas_treino_itens" _
                            & " where exercicio_id = " & id

        ' The workout sheet check must come before any delete, because nothing in the database
        ' stops removing an exercise that is still in use.
        If Banco.TemRegistros(sql, 0) Then
            Return ResultadoExclusaoExercicio.RegistrosEmFichaDeTreinos
        End If

        ' The file rows go first and are removed even if the exercise row later turns out not to
        ' exist.
        Banco.Inicia_Delete("exercicios_arquivos")
        Banco.Insere_Where("exercicio_id", id, TiposCampos.Inteiro, "=")
        Banco.Atualiza()


        Banco.Inicia_Delete("exercicios")
        Banco.Insere_Where("id", id, TiposCampos.Inteiro, "=")

        ' Atualiza returns the number of rows affected, so 0 means no exercise had this id and
        ' nothing is logged.
        If Banco.Atualiza = 0 Then
            Return ResultadoExclusaoExercicio.RegistroNaoEncontrado
        End If

        GeraLog(_sessao,
                TiposLog.ExerciciosExclusao,
                "ID " & id)

        Return ResultadoExclusaoExercicio.OK

    End Function

    ''' <summary>
    ''' Looks up an exercise id by its exact name and returns 0 when the name fails AntiSQLIn or no
    ''' row matches. Names are unique because ChecaDados enforces it, so the first row is the only
    ''' one.
    ''' </summary>
    Public Function RetornaId(nome As String) As Integer

        Dim Banco As IDBConnection = Cria_Database(_sessao)

        ' Proteção para evitar SQL injection

        If Banco.AntiSQLIn(nome) Then
            Return 0
        End If


        ' Single quotes are doubled before the name is concatenated into the literal, so O'Brien
        ' becomes 'O''Brien'.
        Using Dt As DataTable = Banco.RetornaTabela("select id from exercicios where nome = '" & Replace(nome, "'", "''") & "'", 0)
            If Dt.Rows.Count > 0 Then
                Return Dt.Rows(0)("id")
            Else
                Return 0
            End If
        End Using
    End Function


    Public Function LocalizarExercicio(id As Integer,
                                       ByRef dados As stExercicio) As Boolean


        Dim Banco As IDBConnection = Cria_Database(_sessao)

        ' LoadData reuses this same connection for the media query that follows.
        Using Dt As DataTable = Banco.RetornaTabela("select * from exercicios " _
                                 & "where id = " & id, 0)
            If Dt.Rows.Count > 0 Then
                LoadData(Dt.Rows(0),
                         dados,
                         Banco)
                Return True
            Else
                Return False
            End If
        End Using

    End Function


    ''' <summary>
    ''' Fills Dados in entries already present in listaArquivos, usually the Midia list from
    ''' LocalizarExercicio, for the files of one type only. Every returned row's ordem must match an
    ''' entry in the list. FindIndex gives -1 when none does, and indexing with -1 throws.
    ''' </summary>
    Public Sub CarregaArquivos(exercicioId As Integer,
                               ByRef listaArquivos As List(Of stMidia),
                               tipo As TipoMidia)

        Dim ordem As Integer

        Dim Banco As IDBConnection = Cria_Database(_sessao)

        Dim indice As Integer
        Dim dados As stMidia

        Dim sql As String = "select arquivo, ordem " _
                            & "from exercicios_arquivos " _
                            & "where exercicio_id = " & exercicioId & " and tipo = " & CByte(tipo)

        Using Dt As DataTable = Banco.RetornaTabela(sql, 0)

            For Each Rw As DataRow In Dt.Rows

                ordem = Rw("ordem")
                indice = listaArquivos.FindIndex(Function(x) x.Ordem = ordem)

                ' stMidia is a structure, so the list indexer returns a copy. The copy is changed
                ' and then written back, otherwise the list would keep the old value.
                dados = listaArquivos(indice)
                dados.Dados = Rw("arquivo")
                listaArquivos(indice) = dados
            Next

        End Using

    End Sub


    ''' <summary>
    ''' Returns the bytes of one file row by its own id, or Nothing when the row does not exist.
    ''' </summary>
    Public Function RetornaBytesArquivo(Id As Integer) As Byte()
        Dim Banco As IDBConnection = Cria_Database(_sessao)

        Using Dt As DataTable = Banco.RetornaTabela("select arquivo from exercicios_arquivos " _
                                 & "where id = " & Id, 0)

            If Dt.Rows.Count > 0 Then
                Return Dt.Rows(0)("arquivo")
            Else
                Return Nothing
            End If
        End Using
    End Function

    ''' <summary>
    ''' Deletes every file row of the exercise with no permission check and no log entry.
    ''' </summary>
    Public Sub ApagarArquvios(exercicioId As Integer)

        Dim Banco As IDBConnection = Cria_Database(_sessao)

        Banco.Inicia_Delete("exercicios_arquivos")
        Banco.Insere_Where("exercicio_id", exercicioId, TiposCampos.Inteiro, "=")
        Banco.Atualiza()

    End Sub


#Region "Métodos privados"


    ''' <summary>
    ''' Save path shared by insert and update. dados is received ByVal, so the trimmed name and the
    ''' new Id set here do not reach the caller.
    ''' </summary>
    Private Function IncluirAlterarExercicio(dados As stExercicio) _
                    As ResultadoGravacaoExercicio

        Dim Banco As IDBConnection = Cria_Database(_sessao)
        Dim MidiaAlterar As List(Of stMidia)
        Dim MidiaIncluir As List(Of stMidia)
        Dim resultadoCheck As ResultadoGravacaoExercicio

        ' ChecaDados runs before the media lists are built but its result is only tested
        ' afterwards. Its ByRef trim of Nome changes this local copy, and that copy is what gets
        ' written and used by RetornaId.
        resultadoCheck = ChecaDados(dados,
                                    Banco)
        MidiaAlterar = New List(Of stMidia)
        MidiaIncluir = New List(Of stMidia)

        If Not (dados.Midia Is Nothing) Then
            ' Each entry has one Acao, so AlteraMeta and AlteraDados entries share one update loop
            ' that writes different columns.
            MidiaAlterar = dados.Midia.FindAll(Function(x) x.Acao = AcaoArquivo.AlteraDados Or
                                                           x.Acao = AcaoArquivo.AlteraMeta)

            MidiaIncluir = dados.Midia.FindAll(Function(x) x.Acao = AcaoArquivo.Incluir)
        End If


        If resultadoCheck <> ResultadoGravacaoExercicio.OK Then
            Return resultadoCheck
        End If

        Try

            ' A new row gets creation user and time, and an existing row gets alteration user and
            ' time. The fields below are common to both branches.
            If dados.Id = 0 Then
                Banco.Inicia_Insert("exercicios")
                Banco.Insere_Campo("criacao_usu_id", _sessao.DadosUsuario.ID, TiposCampos.Inteiro)
                Banco.Insere_Campo("criacao_data", Now(), TiposCampos.DataHora)
            Else
                Banco.Inicia_Update("exercicios")
                Banco.Insere_Where("id", dados.Id, TiposCampos.Inteiro, "=")
                Banco.Insere_Campo("alteracao_usu_id", _sessao.DadosUsuario.ID, TiposCampos.Inteiro)
                Banco.Insere_Campo("alteracao_data", Now(), TiposCampos.DataHora)
            End If

            Banco.Insere_Campo("descricao", dados.Descricao, TiposCampos.Texto)
            Banco.Insere_Campo("nome", dados.Nome, TiposCampos.Texto)
            Banco.Insere_Campo("alongamento", dados.Alongamento, TiposCampos.Logico)
            Banco.Insere_Campo("tipo_execucao", CByte(dados.TipoExecucao), TiposCampos.Inteiro)

            ' For an update, 0 rows affected means the id does not exist. The file steps are then
            ' skipped.
            If Banco.Atualiza() = 0 Then
                Return ResultadoGravacaoExercicio.RegistroNaoEncontrado
            End If

            If dados.Id = 0 Then
                ' The insert does not return the new key, so the id is read back by name. This
                ' works because the name was just checked to be unique.
                dados.Id = RetornaId(dados.Nome)

                GeraLog(_sessao,
                        TiposLog.ExerciciosInclusao,
                        "ID " & dados.Id)
            Else
                GeraLog(_sessao,
                        TiposLog.ExerciciosAlteracao,
                        "ID " & dados.Id)
            End If

        Catch ex As Exception
            ' The error is recorded and rethrown, so a failure here never reaches the file steps.
            GravaErro(_sessao, ex)
            Throw
        End Try

        Try

            Banco.TimeOutResposta = _timeOutARQUIVOS

            ' Apaga arquvios

            If Not (dados.ListaExcluir Is Nothing) AndAlso
               dados.ListaExcluir.Count > 0 Then

                ' Builds the IN list text from the ids. For example, ListaExcluir {3, 7} becomes
                ' "(3, 7)", which is passed as the value with the operator "in".
                Dim sqlin As String = "(" _
                                    & String.Join(", ",
                                                  Array.ConvertAll(Of Integer, String) _
                                                                      (dados.ListaExcluir.ToArray(),
                                                                       Function(x) x.ToString()
                                                                       )
                                                  ) _
                                    & ")"

                ' Deletions run before the inserts and updates, so a new file can reuse an Ordem
                ' freed by a deleted one.
                Banco.Inicia_Delete("exercicios_arquivos")
                Banco.Insere_Where("id", sqlin, TiposCampos.Inteiro, "in")
                Banco.Atualiza()
            End If

            ' Inclui arquivos

            For Each arq As stMidia In MidiaIncluir
                Banco.Inicia_Insert("exercicios_arquivos")
                ' dados.Id here is the id read back by RetornaId for a new exercise, so files link
                ' to the row just inserted.
                Banco.Insere_Campo("exercicio_id", dados.Id, TiposCampos.Inteiro)
                Banco.Insere_Campo("ordem", arq.Ordem, TiposCampos.Inteiro)
                Banco.Insere_Campo("nome", arq.Nome, TiposCampos.Texto)
                Banco.Insere_Campo("tipo", CByte(arq.Tipo), TiposCampos.Inteiro)
                Banco.Insere_Campo("arquivo", arq.Dados, TiposCampos.Imagem)
                Banco.Atualiza()
            Next

            ' Altera meta

            For Each arq As stMidia In MidiaAlterar
                Banco.Inicia_Update("exercicios_arquivos")

                ' Rewriting exercicio_id, ordem, nome and tipo lets the same entry move position
                ' or switch between photo and video without sending its bytes again.
                If arq.Acao = AcaoArquivo.AlteraMeta Then

                    ' Também pode ser usado para mudar de foto para vídeo
                    ' e vice-versa

                    Banco.Insere_Campo("exercicio_id", dados.Id, TiposCampos.Inteiro)
                    Banco.Insere_Campo("ordem", arq.Ordem, TiposCampos.Inteiro)
                    Banco.Insere_Campo("nome", arq.Nome, TiposCampos.Texto)
                    Banco.Insere_Campo("tipo", CByte(arq.Tipo), TiposCampos.Inteiro)
                End If

                If arq.Acao = AcaoArquivo.AlteraDados Then
                    Banco.Insere_Campo("arquivo", arq.Dados, TiposCampos.Imagem)
                End If

                ' The row is matched by the file's own id, not by exercise id plus order.
                Banco.Insere_Where("id", arq.Id, TiposCampos.Inteiro, "=")
                Banco.Atualiza()
            Next

        Catch ex As Exception
            ' The exercise row is already saved and logged at this point. A failure here leaves it
            ' in place with only some file changes applied.
            GravaErro(_sessao, ex)
            Throw
        End Try

        Return ResultadoGravacaoExercicio.OK

    End Function

    ''' <summary>
    ''' Fills the exercise fields from a row of exercicios, then media metadata without bytes,
    ''' ordered by ordem. Bytes are loaded separately through CarregaArquivos.
    ''' </summary>
    Private Sub LoadData(linha As DataRow,
                         ByRef dados As stExercicio,
                         banco As IDBConnection)


        ' Como o método pode ser usado para carregar dados da ficha de treinos
        ' carrega apenas o principal


        dados.Id = linha("id")

        dados.Nome = linha("nome").ToString()

        ' Nullable columns map to defaults: empty description, False for alongamento, 0 and
        ' Nothing for the alteration fields.
        If linha("descricao") IsNot DBNull.Value Then
            dados.Descricao = linha("descricao").ToString()
        Else
            dados.Descricao = String.Empty
        End If

        If linha("alongamento") IsNot DBNull.Value Then
            dados.Alongamento = CBool(linha("alongamento"))
        Else
            dados.Alongamento = False
        End If

        dados.TipoExecucao = linha("tipo_execucao")

        dados.ControleReg.CriacaoIDUsuario = linha("criacao_usu_id")
        dados.ControleReg.CriacaoData = linha("criacao_data")

        If linha("alteracao_usu_id") IsNot DBNull.Value Then
            dados.ControleReg.AlteracaoIDUsuario = linha("alteracao_usu_id")
        Else
            dados.ControleReg.AlteracaoIDUsuario = 0
        End If

        If linha("alteracao_data") IsNot DBNull.Value Then
            dados.ControleReg.AlteracaoData = linha("alteracao_data")
        Else
            dados.ControleReg.AlteracaoData = Nothing
        End If

        Dim midia As stMidia

        Try

            banco.TimeOutResposta = _timeOutARQUIVOS

            ' The query reads id, nome, ordem and tipo but not arquivo, which keeps the load
            ' light.
            Using Dt As DataTable = banco.RetornaTabela("select id, nome, ordem, tipo " _
                                                        & "from exercicios_arquivos " _
                                                        & "where exercicio_id = " & dados.Id & " order by ordem", 0)

                If Dt.Rows.Count = 0 Then
                    ' An exercise without files ends with Midia as Nothing, not an empty list.
                    ' Exit Sub inside Using still disposes the table.
                    dados.Midia = Nothing
                    Exit Sub
                End If

                dados.Midia = New List(Of stMidia)

                For Each Rw As DataRow In Dt.Rows
                    midia = New stMidia
                    midia.Id = Rw("id")
                    midia.Tipo = CType(Rw("tipo"), TipoMidia)
                    midia.Ordem = Rw("ordem")
                    midia.Nome = Rw("nome").ToString()
                    dados.Midia.Add(midia)
                Next

            End Using


        Catch ex As Exception
            ' Errors while loading media are logged but not rethrown, so the caller still gets
            ' True with whatever media was added before the failure.
            GravaErro(_sessao, ex)
        End Try

    End Sub


    ''' <summary>
    ''' Validates dados and trims Nome in place. It returns at the first failing rule and queries
    ''' the database only for the uniqueness test.
    ''' </summary>
    Private Function ChecaDados(ByRef dados As stExercicio,
                                banco As IDBConnection) _
                    As ResultadoGravacaoExercicio


        If dados.Nome IsNot Nothing Then
            dados.Nome = dados.Nome.Trim()
        End If

        If _sessao.DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoExercicio.UsuarioNaoEncontrado
        End If

        If String.IsNullOrEmpty(dados.Nome) Then
            Return ResultadoGravacaoExercicio.NomeVazio
        End If

        If banco.AntiSQLIn(dados.Nome) Then
            Return ResultadoGravacaoExercicio.NomeCaracteresInvalidos
        End If

        If banco.AntiSQLIn(dados.Descricao) Then
            Return ResultadoGravacaoExercicio.DescricaoCaracteresInvalidos
        End If


        ' Excluding the record's own id lets an update keep its current name. An insert passes Id
        ' 0, so the name is compared against all rows.
        If banco.TemRegistros("select id " _
                              & "from exercicios" _
                              & " where nome = '" & Replace(dados.Nome, "'", "''") & "'" _
                              & " and id <> " & dados.Id, 0) Then

            Return ResultadoGravacaoExercicio.NomeJaExiste
        End If


        ' Only the file names are checked. The bytes and the Acao values are not inspected here.
        If Not (dados.Midia Is Nothing) Then
            For Each midia As stMidia In dados.Midia
                If banco.antisqlin(midia.Nome) Then
                    Return ResultadoGravacaoExercicio.NomeArquivoCaracteresInvalidos
                End If
            Next
        End If

        Return ResultadoGravacaoExercicio.OK


    End Function

#End Region


End Class
