Imports System.Data
Imports Galnelia.DBA
Imports Galnelia.Comum

''' <summary>
''' Each method builds its own connection through Cria_Database from the session given at
''' construction. Inserts and updates stamp the session user's ID and the current time.
''' </summary>
Public Class Niveis
    Private minhaSESSAO As Sessao

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    ''' <summary>
    ''' Returned by the include and alter methods. OK is also returned when the restriction check
    ''' answers True and nothing is written.
    ''' </summary>
    Public Enum ResultadoGravacaoNivelDeAcesso As Byte
        OK = 0
        DescricaoVazio = 1
        DescricaoJaExistente = 2
        DescricaoCaracsInvalidos = 3
        RegistroNaoEncontrado = 4
        UsuarioNaoEncontrado = 5
    End Enum

    ''' <summary>
    ''' On writes, TempoMaximo is stored only when above 0 and FechamentoRota only when 0 or more;
    ''' other values become NULL. LoadData turns NULL back into Integer.MinValue. ControleReg is
    ''' filled only when reading.
    ''' </summary>
    Public Structure stuNIVEL
        Dim ID As Integer
        Dim Descricao As String
        Dim UsarRota As Boolean
        Dim ControleReg As Comum.ControleDeRegistro
        Dim TempoMaximo As Integer
        Dim FechamentoRota As Integer
        Dim RotaSemFuncao As Boolean
    End Structure

    ''' <summary>
    ''' Runs in this order: restriction check, validation, exact-description duplicate check,
    ''' insert, then a log entry carrying the ID looked up by description.
    ''' </summary>
    Public Function IncluirNivelDeAcesso(ByVal DadosNivel As stuNIVEL) As ResultadoGravacaoNivelDeAcesso
        Try
            Dim resultado As ResultadoGravacaoNivelDeAcesso

            ' A True answer from the restriction check ends the call with OK and no insert.
            If New RestricoesCadastros(minhaSESSAO).VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.NiveisDeAcesso,
                                    RestricoesCadastros.TiposAcao.Incluir) Then
                Return ResultadoGravacaoNivelDeAcesso.OK
            End If

            Dim db As Galnelia.DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

            'Verifica se os dados do nível foram preenchidos corretamente
            resultado = Checa_Dados(DadosNivel, db)
            ' Checa_Dados takes DadosNivel by reference, so from here on Descricao is the trimmed
            ' text. That trimmed text is what the duplicate check and the insert use.
            If resultado <> ResultadoGravacaoNivelDeAcesso.OK Then
                Return resultado
            End If

            'Verifica se a descrição do nível já existe
            If db.TemRegistros("SELECT ID FROM niveis WHERE descricao = '" + DadosNivel.Descricao + "'", 0) Then
                resultado = ResultadoGravacaoNivelDeAcesso.DescricaoJaExistente
            Else
                db.Inicia_Insert("niveis")
                db.Insere_Campo("descricao", DadosNivel.Descricao, 0)
                db.Insere_Campo("usar_rota", DadosNivel.UsarRota, TiposCampos.Logico)

                ' Example: TempoMaximo 15 is stored as 15, while 0 or Integer.MinValue is stored
                ' as NULL.
                If DadosNivel.TempoMaximo > 0 Then
                    db.Insere_Campo("tempo_maximo", DadosNivel.TempoMaximo, TiposCampos.Inteiro)
                Else
                    db.Insere_Campo("tempo_maximo", DBNull.Value, TiposCampos.Inteiro)
                End If

                ' Unlike TempoMaximo, a FechamentoRota of 0 is kept. Example: 0 is stored as 0,
                ' and -1 or Integer.MinValue is stored as NULL.
                If DadosNivel.FechamentoRota >= 0 Then
                    db.Insere_Campo("fechamento_rota", DadosNivel.FechamentoRota, TiposCampos.Inteiro)
                Else
                    db.Insere_Campo("fechamento_rota", DBNull.Value, TiposCampos.Inteiro)
                End If

                db.Insere_Campo("rota_sem_funcao", DadosNivel.RotaSemFuncao, TiposCampos.Logico)
                db.Insere_Campo("criacao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                db.Insere_Campo("criacao_data", Now, TiposCampos.DataHora)

                db.Atualiza()
                resultado = ResultadoGravacaoNivelDeAcesso.OK

                ' The new row's ID is found by its trimmed description. RetornaID gives 0 if
                ' nothing matches.
                GeraLog(minhaSESSAO, 25, "ID " & RetornaID(DadosNivel.Descricao))
            End If
            Return resultado
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' resultado starts as OK after validation, and each later check runs only while it is still
    ''' OK. The first failing check decides the returned value.
    ''' </summary>
    Public Function AlterarNivelDeAcesso(ByVal NivelID As Integer, ByVal DadosNivel As stuNIVEL) As ResultadoGravacaoNivelDeAcesso
        Try
            Dim resultado As ResultadoGravacaoNivelDeAcesso

            If New RestricoesCadastros(minhaSESSAO).VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.NiveisDeAcesso,
                                    RestricoesCadastros.TiposAcao.Alterar) Then
                Return ResultadoGravacaoNivelDeAcesso.OK
            End If

            Dim db As Galnelia.DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

            'Verifica se os dados do nível foram preenchidos corretamente
            resultado = Checa_Dados(DadosNivel, db)
            If resultado <> ResultadoGravacaoNivelDeAcesso.OK Then
                Return resultado
            End If

            'Verifica se o nível de acesso existe
            If Not db.TemRegistros("SELECT ID FROM niveis WHERE ID = " & NivelID, 0) Then
                ' There is no early return here. The duplicate check and the update below are
                ' skipped because resultado is no longer OK.
                resultado = ResultadoGravacaoNivelDeAcesso.RegistroNaoEncontrado
            End If

            'Verifica se a nova descrição já existe em outro nível
            If resultado = ResultadoGravacaoNivelDeAcesso.OK Then
                ' The level's own ID is excluded, so saving a level with its unchanged description
                ' does not count as a duplicate.
                If db.TemRegistros("SELECT ID FROM niveis WHERE ID <> " & NivelID & " AND descricao = '" & DadosNivel.Descricao & "'", 0) Then
                    resultado = ResultadoGravacaoNivelDeAcesso.DescricaoJaExistente
                End If
            End If

            'Se o registro existir então faz o update
            If resultado = ResultadoGravacaoNivelDeAcesso.OK Then
                db.Inicia_Update("niveis")
                db.Insere_Campo("descricao", DadosNivel.Descricao, 0)
                db.Insere_Campo("usar_rota", DadosNivel.UsarRota, TiposCampos.Logico)

                If DadosNivel.TempoMaximo > 0 Then
                    db.Insere_Campo("tempo_maximo", DadosNivel.TempoMaximo, TiposCampos.Inteiro)
                Else
                    db.Insere_Campo("tempo_maximo", DBNull.Value, TiposCampos.Inteiro)
                End If

                If DadosNivel.FechamentoRota >= 0 Then
                    db.Insere_Campo("fechamento_rota", DadosNivel.FechamentoRota, TiposCampos.Inteiro)
                Else
                    db.Insere_Campo("fechamento_rota", DBNull.Value, TiposCampos.Inteiro)
                End If

                db.Insere_Campo("rota_sem_funcao", DadosNivel.RotaSemFuncao, TiposCampos.Logico)
                db.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                db.Insere_Campo("alteracao_data", Now, TiposCampos.DataHora)
                ' The row is chosen by NivelID. The ID field inside DadosNivel is not used.
                db.Insere_Where("id", NivelID, TiposCampos.Inteiro, "=")
                db.Atualiza()

                GeraLog(minhaSESSAO, 26, "ID " & NivelID)

                resultado = ResultadoGravacaoNivelDeAcesso.OK
            End If
            Return resultado
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returned by ExcluirNivelDeAcesso. RegistrosEmPessoas covers links through either
    ''' pessoas.nivel_id or pessoas_niveis.
    ''' </summary>
    Public Enum ResultadoExclusaoNivelDeAcesso As Byte
        OK = 0
        RegistrosEmPessoas = 1
        RegistroNaoEncontrado = 2
        UsuarioNaoEncontrado = 3
    End Enum

    ''' <summary>
    ''' Runs the restriction check, then the user check, then both link checks. Only after all of
    ''' these does it delete child rows and then the level itself.
    ''' </summary>
    Public Function ExcluirNivelDeAcesso(ByVal NivelID As Integer) As ResultadoExclusaoNivelDeAcesso
        Try

            If New RestricoesCadastros(minhaSESSAO).VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.NiveisDeAcesso,
                                    RestricoesCadastros.TiposAcao.Excluir) Then
                Return ResultadoExclusaoNivelDeAcesso.OK
            End If

            Dim db As Galnelia.DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

            ' This user check comes after the restriction check, so a True restriction still
            ' returns OK first.
            If minhaSESSAO.DadosUsuario.ID = 0 Then
                Return ResultadoExclusaoNivelDeAcesso.UsuarioNaoEncontrado
            End If

            'Se não existir nenhuma pessoa ligada ao nível então ... 
            If db.TemRegistros("select id from pessoas where nivel_id = " & NivelID, 0) Then
                ' Any person whose nivel_id points here blocks the delete before anything is
                ' removed.
                Return ResultadoExclusaoNivelDeAcesso.RegistrosEmPessoas
            End If

            ' A second link table is checked too, so a level referenced only through
            ' pessoas_niveis is also kept.
            If db.TemRegistros("select nivel_id from pessoas_niveis where nivel_id = " + NivelID.ToString, 0) Then
                Return ResultadoExclusaoNivelDeAcesso.RegistrosEmPessoas
            End If

            Dim apagados As Integer

            'Se não existir, remove o que estiver ligado a ele
            db.Inicia_Delete("niveis_itens")
            db.Insere_Where("nivel_id", NivelID, TiposCampos.Inteiro, "=")
            ' niveis_itens rows go first. This count is overwritten by the next Atualiza and never
            ' checked.
            apagados = db.Atualiza()

            'E depois remove o próprio nível de acesso
            db.Inicia_Delete("niveis")
            db.Insere_Where("id", NivelID, TiposCampos.Inteiro, "=")
            apagados = db.Atualiza()

            ' Only the count from the niveis delete decides RegistroNaoEncontrado.
            If apagados = 0 Then
                Return ResultadoExclusaoNivelDeAcesso.RegistroNaoEncontrado
            End If

            GeraLog(minhaSESSAO, 27, "ID " & NivelID)

            Return ResultadoExclusaoNivelDeAcesso.OK
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Matches the description exactly as given, without the trimming Checa_Dados applies. Text
    ''' flagged by AntiSQLIn returns False, the same as not found.
    ''' </summary>
    Public Function LocalizarNivel(ByVal Descricao As String, ByRef DadosNivel As stuNIVEL) As Boolean
        Try
            Dim db As Galnelia.DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

            If db.AntiSQLIn(Descricao) Then
                Return False
            End If

            Dim dt As DataTable
            dt = db.RetornaTabela("SELECT * FROM niveis WHERE Descricao = '" + Descricao + "'", 0)
            ' The row count is used as a Boolean, so any nonzero count is True. LoadData reads
            ' only the first row.
            If dt.Rows.Count Then
                LoadData(dt, DadosNivel)
                Dim retorno As Boolean = True
                dt.Dispose()
                Return retorno
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 both when no level matches and when AntiSQLIn flags the description.
    ''' </summary>
    Public Function RetornaID(ByVal Descricao As String) As Integer
        Try
            Dim retorno As Integer = 0
            Dim db As Galnelia.DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

            If db.AntiSQLIn(Descricao) Then
                Return 0
            End If

            Dim dt As DataTable
            dt = db.RetornaTabela("SELECT ID FROM niveis WHERE Descricao = '" + Descricao + "'", 0)
            If dt.Rows.Count Then
                ' Takes the first column of the first row. If several levels share a description,
                ' only the first returned is used.
                retorno = dt.Rows(0).Item(0)
            End If
            dt.Dispose()
            Return retorno
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns an empty string when no level has this ID.
    ''' </summary>
    Public Function RetornaDescricao(ByVal NivelID As Integer) As String
        Dim Retorno As String = ""
        Try
            Dim db As Galnelia.DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
            Dim dt As DataTable = db.RetornaTabela("SELECT Descricao FROM niveis WHERE id = " & NivelID, 0)

            If dt.Rows.Count Then
                Retorno = CStr(dt.Rows(0).Item(0))
            End If

            dt.Dispose()

        Catch ex As Exception
            Throw
        End Try

        Return Retorno
    End Function

    ''' <summary>
    ''' Same as the description overload, but looks the level up by primary key and runs no
    ''' AntiSQLIn check.
    ''' </summary>
    Public Function LocalizarNivel(ByVal NivelID As Integer, ByRef DadosNivel As stuNIVEL) As Boolean
        Try
            Dim db As Galnelia.DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
            Dim dt As DataTable = db.RetornaTabela("SELECT * FROM niveis WHERE ID = " & NivelID, 0)

            If dt.Rows.Count Then
                LoadData(dt, DadosNivel)
                Dim retorno As Boolean = True
                dt.Dispose()
                Return retorno
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Expects at least one row and reads only row 0 by column name. The query must therefore
    ''' return every column used here, as SELECT * does.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuNIVEL)
        With xDT
            Data.ID = .Rows(0).Item("id")
            Data.Descricao = .Rows(0).Item("Descricao")
            Data.UsarRota = .Rows(0).Item("usar_rota")

            If .Rows(0).Item("tempo_maximo") IsNot DBNull.Value Then
                Data.TempoMaximo = .Rows(0).Item("tempo_maximo")
            Else
                ' Integer.MinValue marks a NULL column. Passed back to the include or alter
                ' method, it fails the > 0 test and is stored as NULL again.
                Data.TempoMaximo = Integer.MinValue
            End If

            If .Rows(0).Item("fechamento_rota") IsNot DBNull.Value Then
                Data.FechamentoRota = .Rows(0).Item("fechamento_rota")
            Else
                Data.FechamentoRota = Integer.MinValue
            End If

            ' When a control column is NULL, the matching ControleReg field is left unchanged.
            ' Because Data is ByRef, the caller's earlier value for that field survives.
            If Not IsDBNull(.Rows(0).Item("criacao_usu_id")) Then
                Data.ControleReg.CriacaoIDUsuario = .Rows(0).Item("criacao_usu_id")
            End If

            If Not IsDBNull(.Rows(0).Item("criacao_data")) Then
                Data.ControleReg.CriacaoData = .Rows(0).Item("criacao_data")
            End If

            If Not IsDBNull(.Rows(0).Item("alteracao_usu_id")) Then
                Data.ControleReg.AlteracaoIDUsuario = .Rows(0).Item("alteracao_usu_id")
            End If

            If Not IsDBNull(.Rows(0).Item("alteracao_data")) Then
                Data.ControleReg.AlteracaoData = .Rows(0).Item("alteracao_data")
            End If
            Data.RotaSemFuncao = .Rows(0).Item("rota_sem_funcao")

        End With
    End Sub

    ''' <summary>
    ''' Trims the description before the empty check. Example: "   " becomes "" and returns
    ''' DescricaoVazio, and Nothing also returns DescricaoVazio. After that it checks for characters
    ''' AntiSQLIn rejects, then for a logged-in user ID.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosNivel As stuNIVEL, ByRef xDB As Galnelia.DBA.IDBConnection) As ResultadoGravacaoNivelDeAcesso
        If Not String.IsNullOrEmpty(DadosNivel.Descricao) Then
            DadosNivel.Descricao = DadosNivel.Descricao.Trim
        End If

        If String.IsNullOrEmpty(DadosNivel.Descricao) Then
            Return ResultadoGravacaoNivelDeAcesso.DescricaoVazio
        End If

        If xDB.AntiSQLIn(DadosNivel.Descricao) Then
            Return ResultadoGravacaoNivelDeAcesso.DescricaoCaracsInvalidos
        End If

        'Verifica se o ID do usuário logado foi obtido
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoNivelDeAcesso.UsuarioNaoEncontrado
        End If

        Return ResultadoGravacaoNivelDeAcesso.OK
    End Function

End Class
