' Manages stored automation processes and runs them. A process is a row in the processos table,
' and its ordered steps are rows in processos_itens. The include, change and delete methods check
' the user's cadastro restriction and the description before writing, and log each change they
' make. Each step keeps its settings in one Chr(14)-separated string, which RetornaStringConfig
' builds and the RetornaConfigAcao functions split back. ExecutaProcesso starts a thread on
' ThreadProcesso, which loads the steps and follows each step's Proximo link, performing one
' action per step.
Imports Galnelia.Comum.EventosRegistros
Imports Galnelia.Comum.EventosImagens
Imports Galnelia.Comum.SMSHumam
Imports Galnelia.Comum.Emails
Imports Galnelia.DBA
Imports System.Drawing
Imports System.IO
Public Class Processos

#Region "Variaveis"

    ''' <summary>
    ''' Session given to the constructor. Every database connection, log entry, permission check and
    ''' error record in this class is made through it.
    ''' </summary>
    Private minhaSESSAO As Comum.Sessao
    ''' <summary>
    ''' Set by ExecutaProcesso and read by running threads for relay steps. It is one field per
    ''' instance, so a later ExecutaProcesso call replaces it for threads that are still running.
    ''' </summary>
    Private objONLINE As ComunicacaoOnline

#End Region

#Region "Enumeradores"
    ''' <summary>
    ''' Outcome of ExcluirProcesso. Each RegistroEm value means another table still references the
    ''' process, so nothing was deleted.
    ''' </summary>
    Enum ResultadoExclusaoProcessos As Byte
        OK = 0
        RegistroNaoEncontrado = 1
        UsuarioNaoEncontrado = 2
        RegistroEmPessoas = 3
        RegistroEmEquipamentos = 4
        RegistroEmFiltro1 = 5
        RegistroEmFiltro2 = 6
        RegistroEmFiltro3 = 7
        RegistroEmFiltro4 = 8
        RegistroEmFiltro5 = 9
        RegistroEmAvisos = 10
    End Enum

    ''' <summary>
    ''' Outcome of IncluirProcesso and AlterarProcesso. Any value other than OK means the row was
    ''' not written.
    ''' </summary>
    Enum ResultadoGravacaoProcessos As Byte
        OK = 0
        DescricaoVazia = 1
        DescricaoJaExistente = 2
        DescricaoCaracsInvalidos = 3
        RegistroNaoEncontrado = 4
        UsuarioNaoEncontrado = 5
    End Enum

    ''' <summary>
    ''' Stored as an integer in the tipo column of processos_itens and read back into this enum, so
    ''' the numeric values must stay fixed once saved.
    ''' </summary>
    Enum TiposAcoes
        PararProcesso = 0
        AguardarSegundos = 1
        GravarAviso = 2
        EnviarEmail = 3
        EnviarSMS = 4
        GravarImagem = 5
        AcionarRele = 6
        ExecutarPrograma = 7
    End Enum
#End Region

#Region "Estruturas"
    ''' <summary>
    ''' One row of processos as LoadData fills it. The creation and change audit fields are filled
    ''' only when their columns are not null.
    ''' </summary>
    Structure stuPROCESSO
        Public ID As Integer
        Public Descricao As String
        Public QuantidadeAtual As Integer
        Public ControleReg As Comum.ControleDeRegistro
    End Structure

    ''' <summary>
    ''' One step of a process. Config holds the Chr(14)-joined settings for Tipo, and Proximo is the
    ''' 1-based position of the next step in the list that RetornaItensProcesso returns.
    ''' </summary>
    Structure stuITEM_PROCESSO
        Public ID As Integer
        Public ProcessoID As Integer
        Public Numero As Integer
        Public Tipo As TiposAcoes
        Public Config As String
        ''' <summary>
        ''' ThreadProcesso moves to this position after the step runs. The value 0 makes the walk
        ''' stop.
        ''' </summary>
        Public Proximo As Integer
        Public ProximoAlternativo As Integer
        Public Esquerda As Integer
        Public Topo As Integer
    End Structure

    ''' <summary>
    ''' Settings for a GravarAviso step. Tipo is written as a number and read back with CByte.
    ''' </summary>
    Structure stuACAO_GRAVAR_EVENTO
        Public Mensagem As String
        Public Tipo As Comum.EventosRegistros.TipoEventoRegistro
    End Structure

    Structure stuACAO_ENVIAR_EMAIL
        Public Destinatario As String
        Public Assunto As String
        Public Texto As String
    End Structure

    Structure stuACAO_ENVIAR_SMS
        Public Mensagem As String
        Public NCelular As String
    End Structure

    ''' <summary>
    ''' Settings for a GravarImagem step. A non-empty EmailDestinatario also emails the captured
    ''' frame.
    ''' </summary>
    Structure stuACAO_GRAVAR_IMAGEM
        Public CameraID As Integer
        Public EmailDestinatario As String
        Public EmailAssunto As String
        Public EmailTexto As String
    End Structure

    ''' <summary>
    ''' Settings for an AcionarRele step. EquipamentoID is the third field and is optional when the
    ''' string is parsed.
    ''' </summary>
    Structure stuACAO_ACIONAR_RELE
        Public EquipEspecialID As Integer
        Public EquipamentoID As Integer
        Public TemposReles As String
    End Structure

    Structure stuACAO_EXECUTAR_PROGRAMA
        Public Caminho As String
        Public Parametros As String
    End Structure
#End Region

#Region "Construtor"

    ''' <summary>
    ''' Keeps the session for every later call.
    ''' </summary>
    Sub New(ByRef SessaoAtual As Comum.Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

#End Region

#Region "Cadastro de Processos"
    ''' <summary>
    ''' Validates the description, rejects a duplicate, then inserts the row with the creation audit
    ''' fields.
    ''' </summary>
    Function IncluirProcesso(ByVal DadosProcesso As stuPROCESSO) As ResultadoGravacaoProcessos

        Try

            'Verificando se o usuário logado tem permissão para inclusão na tela de processos
            If CType(New Comum.RestricoesCadastros(minhaSESSAO), Comum.RestricoesCadastros).VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Processos, Comum.RestricoesCadastros.TiposAcao.Incluir) = True Then
                ' When the restriction check returns True, the method returns OK without writing
                ' or logging anything.
                Return ResultadoGravacaoProcessos.OK
            End If

            Dim DB As IDBConnection
            DB = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

            Dim ret As ResultadoGravacaoProcessos

            ret = Checa_Dados(DadosProcesso, DB)
            If ret <> ResultadoGravacaoProcessos.OK Then
                Return ret
            End If

            ' By this point Checa_Dados has trimmed the description and refused text that
            ' AntiSQLIn flags, so the trimmed value is the one searched for and inserted.
            If DB.TemRegistros("SELECT ID FROM processos WHERE descricao = '" & DadosProcesso.Descricao & "'", 0) Then
                ret = ResultadoGravacaoProcessos.DescricaoJaExistente
            Else

                DB.Inicia_Insert("processos")

                DB.Insere_Campo("descricao", DadosProcesso.Descricao, TiposCampos.Texto)
                DB.Insere_Campo("criacao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                DB.Insere_Campo("criacao_data", Now, TiposCampos.Data)

                DB.Atualiza()

                ret = ResultadoGravacaoProcessos.OK

                ' The insert does not return the new ID, so it is looked up again by description.
                ' This lookup relies on descriptions being unique, which the check above enforces.
                Comum.modPUBLICO.GeraLog(minhaSESSAO, Comum.TiposLog.ProcessosInclusao, "ID " & RetornaID(DadosProcesso.Descricao))

            End If

            Return ret

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Updates the description and the change audit fields of an existing process, after the same
    ''' validation that inclusion uses.
    ''' </summary>
    Function AlterarProcesso(ByVal ProcessoID As Integer, ByVal DadosProcesso As stuPROCESSO) As ResultadoGravacaoProcessos

        Try

            'Verificando se o usuário logado tem permissão para alteração na tela de processos
            If CType(New Comum.RestricoesCadastros(minhaSESSAO), Comum.RestricoesCadastros).VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Processos, Comum.RestricoesCadastros.TiposAcao.Alterar) = True Then
                Return ResultadoGravacaoProcessos.OK
            End If

            Dim DB As IDBConnection
            DB = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

            Dim ret As ResultadoGravacaoProcessos

            ret = Checa_Dados(DadosProcesso, DB)
            If ret <> ResultadoGravacaoProcessos.OK Then
                Return ret
            End If

            ' ret is still OK here. A missing row sets RegistroNaoEncontrado, and the later steps
            ' are skipped because they test ret.
            If Not DB.TemRegistros("SELECT ID FROM processos WHERE ID = " & ProcessoID, 0) Then
                ret = ResultadoGravacaoProcessos.RegistroNaoEncontrado
            End If

            If ret = ResultadoGravacaoProcessos.OK Then
                ' The row being edited is excluded from the duplicate check. For example, saving
                ' ID 5 again as "Portaria" passes, but saving it as the description of ID 7 gives
                ' DescricaoJaExistente.
                If DB.TemRegistros("SELECT ID FROM processos WHERE ID <> " & ProcessoID & " AND descricao = '" & DadosProcesso.Descricao & "'", 0) Then
                    ret = ResultadoGravacaoProcessos.DescricaoJaExistente
                End If
            End If

            If ret = ResultadoGravacaoProcessos.OK Then

                DB.Inicia_Update("processos")

                DB.Insere_Campo("descricao", DadosProcesso.Descricao, TiposCampos.Texto)
                DB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                DB.Insere_Campo("alteracao_data", Now, TiposCampos.Data)

                DB.Insere_Where("id", ProcessoID, TiposCampos.Inteiro, "=")
                DB.Atualiza()

                Comum.modPUBLICO.GeraLog(minhaSESSAO, Comum.TiposLog.ProcessosAlteracao, "ID " & ProcessoID)

                ret = ResultadoGravacaoProcessos.OK

            End If

            AlterarProcesso = ret

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Deletes a process and its steps, but only when no person, equipment, filter or event row
    ''' references it.
    ''' </summary>
    Function ExcluirProcesso(ByVal ProcessoID As Integer) As ResultadoExclusaoProcessos

        Try

            'Verificando se o usuário logado tem permissão para exclusão na tela de processos
            If CType(New Comum.RestricoesCadastros(minhaSESSAO), Comum.RestricoesCadastros).VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Processos, Comum.RestricoesCadastros.TiposAcao.Excluir) = True Then
                Return ResultadoExclusaoProcessos.OK
            End If

            Dim DB As IDBConnection
            DB = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

            Dim intAfetados As Integer

            'Checando dados
            If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoExclusaoProcessos.UsuarioNaoEncontrado

            ' The reference checks run in a fixed order and return at the first match. A process
            ' used both by people and by filtro3 therefore reports RegistroEmPessoas.
            If DB.TemRegistros("select id from pessoas where processo_id_liberado = " & ProcessoID.ToString, 1) Then
                Return ResultadoExclusaoProcessos.RegistroEmPessoas
            End If

            If DB.TemRegistros("select id from pessoas where processo_id_negado = " & ProcessoID.ToString, 1) Then
                Return ResultadoExclusaoProcessos.RegistroEmPessoas
            End If

            If DB.TemRegistros("select id from equipamentos where processo_id_liberado = " & ProcessoID.ToString, 1) Then
                Return ResultadoExclusaoProcessos.RegistroEmEquipamentos
            End If

            If DB.TemRegistros("select id from equipamentos where processo_id_negado = " & ProcessoID.ToString, 1) Then
                Return ResultadoExclusaoProcessos.RegistroEmEquipamentos
            End If

            If DB.TemRegistros("select id from equipamentos where processo_id_conectado = " & ProcessoID.ToString, 1) Then
                Return ResultadoExclusaoProcessos.RegistroEmEquipamentos
            End If

            If DB.TemRegistros("select id from equipamentos where processo_id_desconectado = " & ProcessoID.ToString, 1) Then
                Return ResultadoExclusaoProcessos.RegistroEmEquipamentos
            End If

            If DB.TemRegistros("select id from filtro1 where processo_id_liberado  = " & ProcessoID.ToString, 1) Then
                Return ResultadoExclusaoProcessos.RegistroEmFiltro1
            End If

            If DB.TemRegistros("select id from filtro1 where processo_id_negado = " & ProcessoID.ToString, 1) Then
                Return ResultadoExclusaoProcessos.RegistroEmFiltro1
            End If

            If DB.TemRegistros("select id from filtro2 where processo_id_liberado  = " & ProcessoID.ToString, 1) Then
                Return ResultadoExclusaoProcessos.RegistroEmFiltro2
            End If

            If DB.TemRegistros("select id from filtro2 where processo_id_negado = " & ProcessoID.ToString, 1) Then
                Return ResultadoExclusaoProcessos.RegistroEmFiltro2
            End If

            If DB.TemRegistros("select id from filtro3 where processo_id_liberado  = " & ProcessoID.ToString, 1) Then
                Return ResultadoExclusaoProcessos.RegistroEmFiltro3
            End If

            If DB.TemRegistros("select id from filtro3 where processo_id_negado = " & ProcessoID.ToString, 1) Then
                Return ResultadoExclusaoProcessos.RegistroEmFiltro3
            End If

            If DB.TemRegistros("select id from filtro4 where processo_id_liberado  = " & ProcessoID.ToString, 1) Then
                Return ResultadoExclusaoProcessos.RegistroEmFiltro4
            End If

            If DB.TemRegistros("select id from filtro4 where processo_id_negado = " & ProcessoID.ToString, 1) Then
                Return ResultadoExclusaoProcessos.RegistroEmFiltro4
            End If

            If DB.TemRegistros("select id from filtro5 where processo_id_liberado  = " & ProcessoID.ToString, 1) Then
                Return ResultadoExclusaoProcessos.RegistroEmFiltro5
            End If

            If DB.TemRegistros("select id from filtro5 where processo_id_negado = " & ProcessoID.ToString, 1) Then
                Return ResultadoExclusaoProcessos.RegistroEmFiltro5
            End If

            If DB.TemRegistros("select id from eventos_registros where processo_id = " & ProcessoID.ToString, 1) Then
                Return ResultadoExclusaoProcessos.RegistroEmAvisos
            End If

            'Removendo os itens do processo
            DB.Inicia_Delete("processos_itens")
            DB.Insere_Where("processo_id", ProcessoID, TiposCampos.Inteiro, "=")
            ' The steps are deleted before the process row. This happens even if the process row
            ' turns out not to exist.
            intAfetados = DB.Atualiza()

            'Removendo o processo
            DB.Inicia_Delete("processos")
            DB.Insere_Where("id", ProcessoID, TiposCampos.Inteiro, "=")
            intAfetados = DB.Atualiza()

            ' intAfetados now holds only the count from the processos delete. Zero means no such
            ' ID existed, so no log entry is written.
            If intAfetados = 0 Then Return ResultadoExclusaoProcessos.RegistroNaoEncontrado

            Comum.modPUBLICO.GeraLog(minhaSESSAO, Comum.TiposLog.ProcessosExclusao, "ID " & ProcessoID)

            'Retornando OK
            Return ResultadoExclusaoProcessos.OK

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Loads a process by exact description. It returns False both when no row matches and when
    ''' AntiSQLIn flags the text.
    ''' </summary>
    Function LocalizarProcesso(ByVal Descricao As String, ByRef DadosProcesso As stuPROCESSO) As Boolean

        Try

            Dim DB As IDBConnection
            DB = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
            If DB.AntiSQLIn(Descricao) Then Return False

            Dim dtDados As DataTable
            dtDados = DB.RetornaTabela("SELECT * FROM processos WHERE descricao = '" & Descricao & "'", 0)
            If dtDados.Rows.Count = 0 Then Return False

            ' Only the first returned row is read.
            LoadData(dtDados, DadosProcesso)

            dtDados.Dispose()

            Return True

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Returns the ID for an exact description, or 0 when none is found or AntiSQLIn flags the
    ''' text.
    ''' </summary>
    Function RetornaID(ByVal Descricao As String) As Integer

        Try

            Dim Ret As Integer = 0

            Dim DB As IDBConnection
            DB = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
            If DB.AntiSQLIn(Descricao) Then Return 0

            Dim dtDados As DataTable
            dtDados = DB.RetornaTabela("SELECT ID FROM processos WHERE descricao = '" & Descricao & "'", 0)
            If dtDados.Rows.Count <> 0 Then
                ' The first column of the first row is the ID selected by the query.
                Ret = dtDados.Rows(0).Item(0)
            End If
            dtDados.Dispose()

            RetornaID = Ret

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Returns the description for an ID, or an empty string when no row has that ID.
    ''' </summary>
    Function RetornaDescricao(ByVal ProcessoID As Integer) As String

        Try
            Dim ret As String = ""
            Dim DB As IDBConnection
            DB = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

            Dim dtDados As DataTable
            dtDados = DB.RetornaTabela("SELECT Descricao FROM processos WHERE id = " & ProcessoID, 0)
            If dtDados.Rows.Count <> 0 Then
                ret = dtDados.Rows(0).Item(0)
            End If
            dtDados.Dispose()

            Return ret

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Loads a process by ID. No text check is needed because the ID is an Integer.
    ''' </summary>
    Function LocalizarProcesso(ByVal ProcessoID As Integer, ByRef DadosProcesso As stuPROCESSO) As Boolean

        Try

            Dim DB As IDBConnection
            DB = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

            Dim dtDados As DataTable
            dtDados = DB.RetornaTabela("SELECT * FROM processos WHERE ID = " & ProcessoID, 0)
            If dtDados.Rows.Count = 0 Then Return False

            LoadData(dtDados, DadosProcesso)

            dtDados.Dispose()

            Return True

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Deletes all steps of a process. It returns True only when no rows were deleted: a process
    ''' with no steps gives True, and one with four steps gives False.
    ''' </summary>
    Function ApagarItensProcesso(ByVal ProcessoID As Integer) As Boolean

        Dim intAfetados As Integer
        Dim DB As IDBConnection
        DB = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
        DB.Inicia_Delete("processos_itens")
        DB.Insere_Where("processo_id", ProcessoID, TiposCampos.Inteiro, "=")
        intAfetados = DB.Atualiza()

        If intAfetados = 0 Then Return True

        Return False

    End Function

    ''' <summary>
    ''' Inserts one step row. A step with ProcessoID 0 is refused and returns False without touching
    ''' the database.
    ''' </summary>
    Function IncluiItensProcesso(ByVal DadoItem As stuITEM_PROCESSO) As Boolean

        If DadoItem.ProcessoID = 0 Then Return False
        ' A zero link is replaced by Integer.MinValue before it is written. The same replacement
        ' is made for the alternative link on the next line.
        If DadoItem.Proximo = 0 Then DadoItem.Proximo = Integer.MinValue
        If DadoItem.ProximoAlternativo = 0 Then DadoItem.ProximoAlternativo = Integer.MinValue

        Dim intAfetados As Integer
        Dim DB As IDBConnection
        DB = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
        DB.Inicia_Insert("processos_itens")
        DB.Insere_Campo("processo_id", DadoItem.ProcessoID, TiposCampos.Inteiro)
        DB.Insere_Campo("numero", DadoItem.Numero, TiposCampos.Inteiro)
        DB.Insere_Campo("tipo", CInt(DadoItem.Tipo), TiposCampos.Inteiro)
        DB.Insere_Campo("config", DadoItem.Config, TiposCampos.Texto)
        DB.Insere_Campo("proximo", DadoItem.Proximo, TiposCampos.Inteiro)
        DB.Insere_Campo("proximo_alt", DadoItem.ProximoAlternativo, TiposCampos.Inteiro)
        DB.Insere_Campo("esquerda", DadoItem.Esquerda, TiposCampos.Inteiro)
        DB.Insere_Campo("topo", DadoItem.Topo, TiposCampos.Inteiro)
        intAfetados = DB.Atualiza()

        If intAfetados = 0 Then Return False

        Return True

    End Function

    ''' <summary>
    ''' Returns the steps of a process as an array. Null optional columns are left at the structure
    ''' defaults: Nothing for Config and 0 for the numeric fields.
    ''' </summary>
    Function RetornaItensProcesso(ByVal ProcessoID As Integer) As stuITEM_PROCESSO()

        Dim Itens As New List(Of stuITEM_PROCESSO)

        Dim DB As IDBConnection
        DB = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
        ' The steps are sorted by numero. Proximo links point to positions in this sorted order,
        ' which match the Numero values only when they run 1 to n without gaps.
        Dim dtDados As DataTable = DB.RetornaTabela("select * from processos_itens where processo_id = " & ProcessoID.ToString & " order by numero", 0)

        Dim xF As Integer

        For xF = 0 To dtDados.Rows.Count - 1

            Dim Item As New stuITEM_PROCESSO()

            Item.ID = dtDados.Rows(xF)("id")
            Item.ProcessoID = ProcessoID
            Item.Numero = dtDados.Rows(xF)("numero")
            ' The stored integer is converted to TiposAcoes as is. The conversion does not check
            ' that the value is a defined member.
            Item.Tipo = dtDados.Rows(xF)("tipo")

            If Not IsDBNull(dtDados.Rows(xF)("config")) Then
                Item.Config = dtDados.Rows(xF)("config").ToString
            End If

            If Not IsDBNull(dtDados.Rows(xF)("proximo")) Then
                Item.Proximo = dtDados.Rows(xF)("proximo")
            End If

            If Not IsDBNull(dtDados.Rows(xF)("proximo_alt")) Then
                Item.ProximoAlternativo = dtDados.Rows(xF)("proximo_alt")
            End If

            If Not IsDBNull(dtDados.Rows(xF)("esquerda")) Then
                Item.Esquerda = dtDados.Rows(xF)("esquerda")
            End If

            If Not IsDBNull(dtDados.Rows(xF)("topo")) Then
                Item.Topo = dtDados.Rows(xF)("topo")
            End If

            Itens.Add(Item)

        Next

        dtDados.Dispose()

        Return Itens.ToArray

    End Function

    ''' <summary>
    ''' Splits a GravarAviso config into message and type. A null or empty config gives an empty
    ''' message and the default type.
    ''' </summary>
    Function RetornaConfigAcaoGravarEvento(ByVal config As String) As stuACAO_GRAVAR_EVENTO

        Dim Ret As stuACAO_GRAVAR_EVENTO
        Ret.Mensagem = ""

        If IsNothing(config) Then Return Ret
        If config.Length = 0 Then Return Ret

        ' Chr(14) is the field separator written by RetornaStringConfig. A non-empty config with
        ' fewer than two fields throws IndexOutOfRangeException on the next lines.
        Dim xDados() As String = config.Split(Chr(14))
        Ret.Mensagem = xDados(0)
        ' The second field must be a number that fits in a Byte, or CByte throws.
        Ret.Tipo = CByte(xDados(1))

        Return Ret

    End Function

    ''' <summary>
    ''' Splits an EnviarEmail config into recipient, subject and text, in that order. A non-empty
    ''' config needs at least three fields.
    ''' </summary>
    Function RetornaConfigAcaoEnviarEmail(ByVal config As String) As stuACAO_ENVIAR_EMAIL

        Dim Ret As stuACAO_ENVIAR_EMAIL
        Ret.Assunto = ""
        Ret.Destinatario = ""
        Ret.Texto = ""

        If IsNothing(config) Then Return Ret
        If config.Length = 0 Then Return Ret

        Dim xDados() As String = config.Split(Chr(14))
        Ret.Destinatario = xDados(0)
        Ret.Assunto = xDados(1)
        Ret.Texto = xDados(2)

        Return Ret

    End Function

    ''' <summary>
    ''' Splits an EnviarSMS config into phone number, then message.
    ''' </summary>
    Function RetornaConfigAcaoEnviarSMS(ByVal config As String) As stuACAO_ENVIAR_SMS

        Dim Ret As stuACAO_ENVIAR_SMS
        Ret.Mensagem = ""
        Ret.NCelular = ""

        If IsNothing(config) Then Return Ret
        If config.Length = 0 Then Return Ret

        Dim xDados() As String = config.Split(Chr(14))
        Ret.NCelular = xDados(0)
        Ret.Mensagem = xDados(1)

        Return Ret

    End Function

    ''' <summary>
    ''' Splits a GravarImagem config into camera ID and the three email fields.
    ''' </summary>
    Function RetornaConfigAcaoGravarImagem(ByVal config As String) As stuACAO_GRAVAR_IMAGEM

        Dim Ret As stuACAO_GRAVAR_IMAGEM
        Ret.EmailAssunto = ""
        Ret.EmailDestinatario = ""
        Ret.EmailTexto = ""

        If IsNothing(config) Then Return Ret
        If config.Length = 0 Then Return Ret

        Dim xDados() As String = config.Split(Chr(14))
        ' The first field is converted to Integer implicitly, so non-numeric text throws.
        Ret.CameraID = xDados(0)
        Ret.EmailDestinatario = xDados(1)
        Ret.EmailAssunto = xDados(2)
        Ret.EmailTexto = xDados(3)

        Return Ret

    End Function

    ''' <summary>
    ''' Splits an ExecutarPrograma config into path and parameters. A null or empty config leaves
    ''' both fields as Nothing.
    ''' </summary>
    Function RetornaConfigAcaoExecutaPrograma(ByVal config As String) As stuACAO_EXECUTAR_PROGRAMA

        Dim Ret As New stuACAO_EXECUTAR_PROGRAMA()

        If IsNothing(config) Then Return Ret
        If config.Length = 0 Then Return Ret

        Dim xDados() As String = config.Split(Chr(14))
        Ret.Caminho = xDados(0)
        Ret.Parametros = xDados(1)

        Return Ret

    End Function

    ''' <summary>
    ''' Splits an AcionarRele config into special equipment ID, relay times and, when present,
    ''' equipment ID.
    ''' </summary>
    Function RetornaConfigAcaoAcionarRele(ByVal config As String) As stuACAO_ACIONAR_RELE

        Dim Ret As stuACAO_ACIONAR_RELE

        If IsNothing(config) Then Return Ret
        If config.Length = 0 Then Return Ret

        Dim xDados() As String = config.Split(Chr(14))
        Ret.EquipEspecialID = xDados(0)
        Ret.TemposReles = xDados(1)
        ' A two-field config leaves EquipamentoID at 0.
        If xDados.Length >= 3 Then Ret.EquipamentoID = xDados(2)

        Return Ret

    End Function

    ''' <summary>
    ''' Serializes one action structure into the Chr(14)-separated string that the matching
    ''' RetornaConfigAcao function splits. Any other object gives an empty string.
    ''' </summary>
    Function RetornaStringConfig(ByVal estrutura As Object) As String

        Dim Ret As New System.Text.StringBuilder

        ' In the text fields, Chr(14) is replaced with a space so that it cannot create extra
        ' fields. For example, an SMS with NCelular "123" and Mensagem "a" + Chr(14) + "b" becomes
        ' "123" + Chr(14) + "a b", which splits back into exactly two fields.
        If TypeOf estrutura Is stuACAO_GRAVAR_EVENTO Then	'Tipo: GravarAviso

            Dim Dados As stuACAO_GRAVAR_EVENTO = estrutura

            If Not Dados.Mensagem Is Nothing Then
                Dados.Mensagem = Dados.Mensagem.Replace(Chr(14), " "c)
            End If

            Ret.Append(Dados.Mensagem)
            Ret.Append(Chr(14))
            ' The enum is appended as its number, which RetornaConfigAcaoGravarEvento reads back
            ' with CByte.
            Ret.Append(Dados.Tipo)

        ElseIf TypeOf estrutura Is stuACAO_ENVIAR_EMAIL Then 'Tipo: EnviarEmail

            Dim Dados As stuACAO_ENVIAR_EMAIL = estrutura

            If Not Dados.Assunto Is Nothing Then
                Dados.Assunto = Dados.Assunto.Replace(Chr(14), " "c)
            End If

            If Not Dados.Destinatario Is Nothing Then
                Dados.Destinatario = Dados.Destinatario.Replace(Chr(14), " "c)
            End If

            If Not Dados.Texto Is Nothing Then
                Dados.Texto = Dados.Texto.Replace(Chr(14), " "c)
            End If

            Ret.Append(Dados.Destinatario)
            Ret.Append(Chr(14))
            Ret.Append(Dados.Assunto)
            Ret.Append(Chr(14))
            Ret.Append(Dados.Texto)

        ElseIf TypeOf estrutura Is stuACAO_ENVIAR_SMS Then 'Tipo: EnviarSMS

            Dim Dados As stuACAO_ENVIAR_SMS = estrutura

            If Not Dados.NCelular Is Nothing Then
                Dados.NCelular = Dados.NCelular.Replace(Chr(14), " "c)
            End If

            If Not Dados.Mensagem Is Nothing Then
                Dados.Mensagem = Dados.Mensagem.Replace(Chr(14), " "c)
            End If

            Ret.Append(Dados.NCelular)
            Ret.Append(Chr(14))
            Ret.Append(Dados.Mensagem)

        ElseIf TypeOf estrutura Is stuACAO_GRAVAR_IMAGEM Then	'Tipo: GravarImagem

            Dim Dados As stuACAO_GRAVAR_IMAGEM = estrutura

            If Not Dados.EmailAssunto Is Nothing Then
                Dados.EmailAssunto = Dados.EmailAssunto.Replace(Chr(14), " "c)
            End If

            If Not Dados.EmailDestinatario Is Nothing Then
                Dados.EmailDestinatario = Dados.EmailDestinatario.Replace(Chr(14), " "c)
            End If

            If Not Dados.EmailTexto Is Nothing Then
                Dados.EmailTexto = Dados.EmailTexto.Replace(Chr(14), " "c)
            End If

            Ret.Append(Dados.CameraID)
            Ret.Append(Chr(14))
            Ret.Append(Dados.EmailDestinatario)
            Ret.Append(Chr(14))
            Ret.Append(Dados.EmailAssunto)
            Ret.Append(Chr(14))
            Ret.Append(Dados.EmailTexto)

        ElseIf TypeOf estrutura Is stuACAO_ACIONAR_RELE Then	'Tipo: AcionarRele

            Dim Dados As stuACAO_ACIONAR_RELE = estrutura

            ' All three relay fields are always written, so saved relay configs split into three
            ' parts.
            Ret.Append(Dados.EquipEspecialID)
            Ret.Append(Chr(14))
            Ret.Append(Dados.TemposReles)
            Ret.Append(Chr(14))
            Ret.Append(Dados.EquipamentoID)

		ElseIf TypeOf estrutura Is stuACAO_EXECUTAR_PROGRAMA Then 'Tipo: ExecutarPrograma

            Dim Dados As stuACAO_EXECUTAR_PROGRAMA = estrutura

            Ret.Append(Dados.Caminho)
            Ret.Append(Chr(14))
            Ret.Append(Dados.Parametros)

        End If

        Return Ret.ToString

    End Function

    ''' <summary>
    ''' Runs a process with no person attached (PessoaID 0).
    ''' </summary>
    Sub ExecutaProcesso(ByVal ProcessoID As Integer, ByRef ObjetoOnline As ComunicacaoOnline)
        ExecutaProcesso(ProcessoID, 0, ObjetoOnline)
    End Sub

    ''' <summary>
    ''' Starts the process on a new thread and returns at once. The caller does not wait for the
    ''' steps and does not see their errors.
    ''' </summary>
    Sub ExecutaProcesso(ByVal ProcessoID As Integer, ByVal PessoaID As Integer, ByRef ObjetoOnline As ComunicacaoOnline)

        ' Stored in the instance field because the thread reads the online object from there, not
        ' from its arguments.
        objONLINE = ObjetoOnline

        ' The thread start accepts a single Object, so the process ID and person ID are packed
        ' into a two-element array that ThreadProcesso unpacks by position.
        Dim argumentos(1) As Integer

        argumentos(0) = ProcessoID
        argumentos(1) = PessoaID

        Dim th As New Threading.Thread(AddressOf ThreadProcesso)
        th.Start(argumentos)

    End Sub

    ''' <summary>
    ''' Copies the first row of the table into the structure. The ID and description are assigned
    ''' directly, and the four audit columns only when they are not null.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuPROCESSO)

        With xDT
            Data.ID = .Rows(0)("id")
            Data.Descricao = .Rows(0)("descricao")

            If Not IsDBNull(.Rows(0)("criacao_usu_id")) Then
                Data.ControleReg.CriacaoIDUsuario = .Rows(0)("criacao_usu_id")
            End If
            If Not IsDBNull(.Rows(0)("criacao_data")) Then
                Data.ControleReg.CriacaoData = .Rows(0)("criacao_data")
            End If
            If Not IsDBNull(.Rows(0)("alteracao_usu_id")) Then
                Data.ControleReg.AlteracaoIDUsuario = .Rows(0)("alteracao_usu_id")
            End If
            If Not IsDBNull(.Rows(0)("alteracao_data")) Then
                Data.ControleReg.AlteracaoData = .Rows(0)("alteracao_data")
            End If
        End With

    End Sub

    ''' <summary>
    ''' Shared validation for inclusion and change. It takes the structure ByRef so that the trimmed
    ''' description is the value the caller then searches for and saves.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosProcesso As stuPROCESSO, ByRef xDB As IDBConnection) As ResultadoGravacaoProcessos

        'Tratando descrição
        If Not String.IsNullOrEmpty(DadosProcesso.Descricao) Then
            ' The text is trimmed before the empty check, so a description of only spaces returns
            ' DescricaoVazia. For example, "  Portaria " is stored as "Portaria".
            DadosProcesso.Descricao = DadosProcesso.Descricao.Trim()
        End If

        'Verificando os dados informados
        If String.IsNullOrEmpty(DadosProcesso.Descricao) Then Return ResultadoGravacaoProcessos.DescricaoVazia
        ' Runs only on non-empty text, after the empty check has returned.
        If xDB.AntiSQLIn(DadosProcesso.Descricao) Then Return ResultadoGravacaoProcessos.DescricaoCaracsInvalidos
        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoProcessos.UsuarioNaoEncontrado

        Return ResultadoGravacaoProcessos.OK

    End Function

#End Region

#Region "Execução de Processos"

    ''' <summary>
    ''' Thread body started by ExecutaProcesso. Any exception, including a malformed step config, is
    ''' logged through GravaErro and ends the whole run.
    ''' </summary>
    Public Sub ThreadProcesso(ByVal args As Object)

        Try
            Dim ProcessoID As Integer = CType(args, Integer())(0)
            Dim PessoaID As Integer = CType(args, Integer())(1)

            Dim Itens() As stuITEM_PROCESSO = RetornaItensProcesso(ProcessoID)
            ' Proximo holds a 1-based step position. Starting at 1 makes the first step in numero
            ' order run first.
            Dim Proximo As Integer = 1

            Do

                ' The position is converted to an array index. A link of 0 gives -1 and ends the
                ' loop, and a link past the last step also ends it.
                Proximo -= 1
                If Proximo < 0 Then Exit Do
                If Proximo >= Itens.Length Then Exit Do

                ' Example: the step at position 1 links to 3, so the next pass runs Itens(2). If
                ' that step links to 0, the walk stops after it.
                Select Case Itens(Proximo).Tipo
                    Case TiposAcoes.PararProcesso : Exit Do

                    ' Config holds seconds. "2" sleeps 2000 ms, and text that does not parse
                    ' leaves x at 0, so there is no wait.
                    Case TiposAcoes.AguardarSegundos : Dim x As Double : Double.TryParse(Itens(Proximo).Config, x) : Threading.Thread.Sleep(x * 1000)

                    Case TiposAcoes.GravarAviso

                        Dim Config As stuACAO_GRAVAR_EVENTO = RetornaConfigAcaoGravarEvento(Itens(Proximo).Config)
                        Dim cls As New Comum.EventosRegistros(minhaSESSAO, True)
                        Dim Dados As New Comum.EventosRegistros.stuREGISTRO()
                        Dados.Data = Now.Date
                        ' Time is stored as whole seconds since midnight. For example, 08:30:15
                        ' becomes 30615.
                        Dados.Hora = Fix(Now.TimeOfDay.TotalSeconds)
                        Dados.ProcessoID = ProcessoID
                        Dados.Descricao = Config.Mensagem
                        Dados.Tipo = Config.Tipo
                        Dados.PessoaID = PessoaID
                        cls.IncluirRegistro(Dados)

                    Case TiposAcoes.EnviarEmail

                        Dim Config As stuACAO_ENVIAR_EMAIL = RetornaConfigAcaoEnviarEmail(Itens(Proximo).Config)
                        Dim cls As New Galnelia.Comum.Emails(minhaSESSAO)
                        cls.Enviar(Config.Destinatario, Config.Assunto, Config.Texto, Nothing)

                    Case TiposAcoes.EnviarSMS

                        Dim Config As stuACAO_ENVIAR_SMS = RetornaConfigAcaoEnviarSMS(Itens(Proximo).Config)
                        Dim cls As New stuSMSHUMAM()
                        cls.NCelular = Config.NCelular
                        cls.Mensagem = Config.Mensagem
                        Comum.SMSHumam.EnviaSMS(minhaSESSAO, cls)

                    Case TiposAcoes.GravarImagem

                        Dim Config As stuACAO_GRAVAR_IMAGEM = RetornaConfigAcaoGravarImagem(Itens(Proximo).Config)

                        Dim objeto As Comum.IntegracaoDVR = Comum.Cameras.CriaObjetoIntegracao(Config.CameraID, minhaSESSAO)
                        ' The integration object is released right after the single frame is read,
                        ' and the frame is disposed at the end of this step.
                        Dim img As Image = objeto.RetornaUnicaImagem() : objeto = Nothing

                        Dim EventoImg As New Comum.EventosImagens(minhaSESSAO, True)
                        Dim DadosImg As New Comum.EventosImagens.stuIMAGEM
                        DadosImg.InicioData = Now.Date
                        DadosImg.InicioHora = Fix(Now.TimeOfDay.TotalSeconds)
                        DadosImg.FimData = Now.Date
                        DadosImg.FimHora = Fix(Now.TimeOfDay.TotalSeconds)
                        DadosImg.Imagem = img
                        DadosImg.CameraID = Config.CameraID
                        DadosImg.PessoaID = PessoaID

                        EventoImg.IncluirImagem(DadosImg)

                        If Config.EmailDestinatario <> "" Then

                            Dim EventoEmail As New Comum.Emails(minhaSESSAO)
                            ' Now.Ticks gives the temporary attachment file a distinct name inside
                            ' the application folder. The file is deleted after sending.
                            Dim arq() As String = {minhaSESSAO.CaminhoApp & "email" & Now.Ticks.ToString & ".jpg"}
                            img.Save(arq(0))
                            EventoEmail.Enviar(Config.EmailDestinatario, Config.EmailAssunto, Config.EmailTexto, arq)

                            ' A failed delete is ignored so that the process continues to the next
                            ' step.
                            Try : IO.File.Delete(arq(0)) : Catch ex As Exception : End Try

                        End If

                        ' If the camera gives Nothing and a recipient is set, Save throws before
                        ' this line, and the outer handler ends the run.
                        If Not img Is Nothing Then img.Dispose()

                    Case TiposAcoes.AcionarRele

                        Dim Config As stuACAO_ACIONAR_RELE = RetornaConfigAcaoAcionarRele(Itens(Proximo).Config)
                        ' Relay steps do nothing when no online object was passed to
                        ' ExecutaProcesso.
                        If Not objONLINE Is Nothing Then objONLINE.EquipEspeciasAcionarRele(Config.EquipEspecialID, Config.TemposReles)

                    Case TiposAcoes.ExecutarPrograma

                        Dim Config As stuACAO_EXECUTAR_PROGRAMA = RetornaConfigAcaoExecutaPrograma(Itens(Proximo).Config)
                        Try
                            ' A failure to start the program is logged here, so the walk continues
                            ' with the next step instead of ending.
                            Process.Start(Config.Caminho, Config.Parametros)
                        Catch ex As Exception
                            Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)
                        End Try

				End Select

                ' The walk follows only Proximo. Steps that no link reaches are never run, and
                ' links that form a cycle repeat until some step links out of range or is
                ' PararProcesso.
                Proximo = Itens(Proximo).Proximo

            Loop

        Catch ex As Exception
            ' Errors are logged, not rethrown, because nothing on this background thread would
            ' receive them.
            Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)
        End Try

    End Sub

#End Region

End Class
