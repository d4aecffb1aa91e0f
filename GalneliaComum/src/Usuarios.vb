Imports Galnelia.DBA
Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' Keeps the users table and its restriction tables in step with callers. Each method opens its own
''' connection through Cria_Database(minhaSESSAO), so no connection is shared between calls.
''' Passwords are encrypted by EncryptData on the way in and decrypted by DecryptData in LoadData,
''' TentaLogin and the password checks. That pair must stay symmetric, or stored rows stop being
''' readable.
''' </summary>
Public Class Usuarios

    ''' <summary>
    ''' In-memory copy of one users row. LoadData fills it, and IncluirUsuario and AlterarUsuario
    ''' write it back. Password fields hold plain text here; they are encrypted only when written.
    ''' The account and payment permission fields, and ContaCorrente, are stored and loaded only
    ''' when AcademiaOuClube is true. They keep whatever the caller set otherwise.
    ''' </summary>
    Public Structure stuUSUARIOS
        Dim ID As System.Int32
        Dim Nome As String
        Dim Administrador As Boolean
        Dim SenhaEntrada As String
        Dim SenhaAlteracao As String
        Dim SenhaComunicacao As String
        Dim SenhaCadastro As String
        Dim SenhaExclusao As String
        Dim DicaSenhaEntrada As String
        Dim ValidadeSenhaEntrada As Date
        Dim MensalidadeAlterar As Boolean
        Dim MensalidadeExcluir As Boolean
        Dim Bloqueado As Boolean
        Dim Desativado As Boolean
        Dim UltimoLogin As Date
        ''' <summary>
        ''' Filled by LoadData from the criacao_ and alteracao_ columns. The write methods ignore it
        ''' and record the session user and Now instead.
        ''' </summary>
        Dim ControleReg As ControleDeRegistro
        Dim BloquearEstadoPessoas As Boolean
        Dim BloquearPrincipal As Boolean
        Dim PermiteIncluirContas As Boolean
        Dim SenhaIncluirContas As String
        Dim PermiteAlterarContas As Boolean
        Dim SenhaAlterarContas As String
        Dim PermiteExcluirContas As Boolean
        Dim SenhaExcluirContas As String
        Dim PermiteIncluirPagtos As Boolean
        Dim SenhaIncluirPagtos As String
        Dim PermiteAlterarPagtos As Boolean
        Dim SenhaAlterarPagtos As String
        Dim PermiteExcluirPagtos As Boolean
        Dim SenhaExcluirPagtos As String
        Dim SomenteLiberacaoExtra As Boolean
        ''' <summary>
        ''' Persisted and loaded only under the second special-build flag, together with
        ''' EquipamentosLiberacao. In every other build it is neither written nor read.
        ''' </summary>
        Dim HabilitarLiberaçãoManual As Boolean
        Dim EquipamentosLiberacao As String
        ''' <summary>
        ''' Zero means no account. The write methods store NULL for 0, and LoadData turns NULL back
        ''' into 0.
        ''' </summary>
        Dim ContaCorrente As Integer
    End Structure

    ''' <summary>
    ''' Returned by IncluirUsuario and AlterarUsuario. The CaracsInvalidos values come from
    ''' Checa_Dados, which stops at the first failing field. RegistroNaoEncontrado only comes from
    ''' AlterarUsuario. UsuarioNaoEncontrado means the session user's ID is 0.
    ''' </summary>
    Public Enum ResultadoGravacaoUsuario As Byte
        OK
        NomeVazio
        NomeJaExistente
        NomeCaracsInvalidos
        SenhaEntradaVazia
        SenhaEntradaCaracsInvalidos
        SenhaAlteracaoCaracsInvalidos
        SenhaComunicacaoCaracsInvalidos
        SenhaCadastroCaracsInvalidos
        SenhaExclusaoCaracsInvalidos
        DicaSenhaEntradaCaracsInvalidos
        SenhaIncluirContasCaracsInvalidos
        SenhaAlterarContasCaracsInvalidos
        SenhaExcluirContasCaracsInvalidos
        SenhaIncluirPagtosCaracsInvalidos
        SenhaAlterarPagtosCaracsInvalidos
        SenhaExcluirPagtosCaracsInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Returned by ExcluirUsuario. RegistrosRelacionados covers both boleto history and log entries
    ''' that point at the user.
    ''' </summary>
    Public Enum ResultadoExclusaoUsuario As Byte
        OK
        RegistrosRelacionados
        RegistrosEmConfigAutoAtendimento
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Returned by TentaLogin. After a correct password, the later checks overwrite earlier ones,
    ''' so the last condition that holds decides. The precedence rises from SenhaExpirada through
    ''' ConsumoContaCorrenteDesativado, with NomeIncorreto and SenhaIncorreta settled before that.
    ''' </summary>
    Public Enum ResultadoLoginUsuario As Byte
        OK
        NomeIncorreto
        SenhaIncorreta
        UsuarioBloqueado
        UsuarioDesativado
        SenhaExpirada
        SistemaPrincipalBloqueado
        ConsumoContaCorrenteDesativado
        UsuarioSomenteLiberacaoExtra
    End Enum

    ''' <summary>
    ''' Selects the password column via CampoTipoSenha. Tecnica has no column of its own and falls
    ''' to "id". VerificaSenha answers Tecnica and Entrada without using the column.
    ''' </summary>
    Public Enum TipoSenha As Integer
        Entrada
        Alteracao
        Comunicacao
        Cadastro
        Exclusao
        Tecnica
        IncluirConta
        AlterarConta
        ExcluirConta
        IncluirPagto
        AlterarPagto
        ExcluirPagto
    End Enum

    ''' <summary>
    ''' Supplies the connection, config values, the system type and the current user's ID used for
    ''' audit columns and the UsuarioNaoEncontrado checks.
    ''' </summary>
    Private minhaSESSAO As Sessao
    ''' <summary>
    ''' Read only by Checa_Dados, and only for the entry password. All other passwords may always be
    ''' empty.
    ''' </summary>
    Private permitir_senha_vazia As Boolean
    ''' <summary>
    ''' Hashed with MD5 to form the TripleDES key in both EncryptData and DecryptData. Changing it
    ''' makes every stored password fail to decrypt.
    ''' </summary>
    Private Const minhaChave As String = "SecAcesso"

    ''' <summary>
    ''' Delegates with PermitirSenhaVazia = False, so saving a user requires a non-blank entry
    ''' password.
    ''' </summary>
    Public Sub New(ByRef SessaoAtual As Sessao)
        Me.New(SessaoAtual, False)
    End Sub

    ''' <summary>
    ''' Only stores the session reference and the flag. No database work happens until a method is
    ''' called.
    ''' </summary>
    Public Sub New(ByRef SessaoAtual As Sessao, ByVal PermitirSenhaVazia As Boolean)
        minhaSESSAO = SessaoAtual
        permitir_senha_vazia = PermitirSenhaVazia
    End Sub

    'INCLUSÃO DE UM NOVO USUÁRIO
    Public Function IncluirUsuario(ByVal DadosUsuario As stuUSUARIOS) As ResultadoGravacaoUsuario
        ' The flow is: restriction check, validation, case-insensitive duplicate name check,
        ' building the insert, writing it, then logging. Returning early at any step leaves the
        ' table untouched.
        Try
            Dim resRestricoesCadastro As RestricoesCadastros = New RestricoesCadastros(minhaSESSAO)
            ' When VerificaRestricaoCadastro returns True for the include action, the method
            ' returns OK without validating or inserting anything.
            Dim usuRestricaoCadastro As Boolean = resRestricoesCadastro.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Usuarios, RestricoesCadastros.TiposAcao.Incluir)
            If usuRestricaoCadastro = True Then Return ResultadoGravacaoUsuario.OK
            Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

            Dim reschk As ResultadoGravacaoUsuario
            ' Checa_Dados receives this local copy ByRef and trims Nome in it. The duplicate check
            ' and the insert below therefore use the trimmed name, while the caller's structure is
            ' not changed.
            reschk = Checa_Dados(DadosUsuario, mDB)
            If (Not reschk = ResultadoGravacaoUsuario.OK) Then Return reschk

            ' Both sides are upper-cased, so "ana" collides with an existing "ANA". The name has
            ' already passed AntiSQLIn in Checa_Dados before being concatenated into this query.
            If (mDB.TemRegistros("SELECT ID FROM usuarios WHERE ucase(nome) = '" & DadosUsuario.Nome.ToUpper & "'", 0)) Then
                Return ResultadoGravacaoUsuario.NomeJaExistente
            Else
                mDB.Inicia_Insert("usuarios")
                mDB.Insere_Campo("nome", DadosUsuario.Nome, TiposCampos.Texto)

                mDB.Insere_Campo("administrador", DadosUsuario.Administrador, TiposCampos.Logico)

                ' EncryptData returns "" for an empty or Nothing password. An unset password is
                ' therefore stored as empty text, which ExisteSenhaCadastrada reports as not
                ' registered.
                mDB.Insere_Campo("senha_entrada", EncryptData(DadosUsuario.SenhaEntrada), TiposCampos.Texto)
                mDB.Insere_Campo("senha_alteracao", EncryptData(DadosUsuario.SenhaAlteracao), TiposCampos.Texto)
                mDB.Insere_Campo("senha_comunicacao", EncryptData(DadosUsuario.SenhaComunicacao), TiposCampos.Texto)
                mDB.Insere_Campo("senha_cadastro", EncryptData(DadosUsuario.SenhaCadastro), TiposCampos.Texto)
                mDB.Insere_Campo("senha_exclusao", EncryptData(DadosUsuario.SenhaExclusao), TiposCampos.Texto)

                mDB.Insere_Campo("dica_senha_entrada", DadosUsuario.DicaSenhaEntrada, TiposCampos.Texto)
                mDB.Insere_Campo("validade_senha_entrada", DadosUsuario.ValidadeSenhaEntrada, TiposCampos.DataHora)
                mDB.Insere_Campo("mensalidade_alterar", DadosUsuario.MensalidadeAlterar, TiposCampos.Logico)
                mDB.Insere_Campo("mensalidade_excluir", DadosUsuario.MensalidadeExcluir, TiposCampos.Logico)
                mDB.Insere_Campo("bloqueado", DadosUsuario.Bloqueado, TiposCampos.Logico)
                mDB.Insere_Campo("desativado", DadosUsuario.Desativado, TiposCampos.Logico)
                mDB.Insere_Campo("bloquear_estado_pessoas", DadosUsuario.BloquearEstadoPessoas, TiposCampos.Logico)
                mDB.Insere_Campo("bloquear_principal", DadosUsuario.BloquearPrincipal, TiposCampos.Logico)
                ' These columns are written only under the same special-build flags that LoadData
                ' and TentaLogin read them under. Adding a column to one place without the others
                ' breaks reads with a missing-column error.
                If ESPECIAL_SMARTPOINT_FLASH Then
                    mDB.Insere_Campo("somente_liberacoes_extras", DadosUsuario.SomenteLiberacaoExtra, TiposCampos.Logico)
                End If
                If ESPECIAL_CONECTA_LIBERACAO Then
                    mDB.Insere_Campo("habilitar_liberacao_manual", DadosUsuario.HabilitarLiberaçãoManual, TiposCampos.Logico)
                    mDB.Insere_Campo("liberacao_equipamentos", DadosUsuario.EquipamentosLiberacao, TiposCampos.Texto)
                End If

                If AcademiaOuClube() Then
                    ' A zero ContaCorrente is stored as NULL rather than 0, matching LoadData,
                    ' which maps NULL back to 0.
                    If DadosUsuario.ContaCorrente <> 0 Then
                        mDB.Insere_Campo("conta_corrente_id", DadosUsuario.ContaCorrente, TiposCampos.Inteiro)
                    Else
                        mDB.Insere_Campo("conta_corrente_id", System.DBNull.Value, TiposCampos.Inteiro)
                    End If
                    mDB.Insere_Campo("incluir_conta", DadosUsuario.PermiteIncluirContas, TiposCampos.Logico)
                    ' Each account and payment password is encrypted the same way as the base
                    ' passwords, and is written only for the club and academy system types.
                    mDB.Insere_Campo("incluir_conta_senha", EncryptData(DadosUsuario.SenhaIncluirContas), TiposCampos.Texto)
                    mDB.Insere_Campo("alterar_conta", DadosUsuario.PermiteAlterarContas, TiposCampos.Logico)
                    mDB.Insere_Campo("alterar_conta_senha", EncryptData(DadosUsuario.SenhaAlterarContas), TiposCampos.Texto)
                    mDB.Insere_Campo("excluir_conta", DadosUsuario.PermiteExcluirContas, TiposCampos.Logico)
                    mDB.Insere_Campo("excluir_conta_senha", EncryptData(DadosUsuario.SenhaExcluirContas), TiposCampos.Texto)
                    mDB.Insere_Campo("incluir_pagto", DadosUsuario.PermiteIncluirPagtos, TiposCampos.Logico)
                    mDB.Insere_Campo("incluir_pagto_senha", EncryptData(DadosUsuario.SenhaIncluirPagtos), TiposCampos.Texto)
                    mDB.Insere_Campo("alterar_pagto", DadosUsuario.PermiteAlterarPagtos, TiposCampos.Logico)
                    mDB.Insere_Campo("alterar_pagto_senha", EncryptData(DadosUsuario.SenhaAlterarPagtos), TiposCampos.Texto)
                    mDB.Insere_Campo("excluir_pagto", DadosUsuario.PermiteExcluirPagtos, TiposCampos.Logico)
                    mDB.Insere_Campo("excluir_pagto_senha", EncryptData(DadosUsuario.SenhaExcluirPagtos), TiposCampos.Texto)
                End If

                ' The creation audit fields take the logged-in user's ID and the current time. Any
                ' ControleReg values in DadosUsuario are ignored.
                mDB.Insere_Campo("criacao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                mDB.Insere_Campo("criacao_data", Now, TiposCampos.DataHora)

                ' Executes the insert assembled by Inicia_Insert and the Insere_Campo calls above.
                mDB.Atualiza()


                ' The new ID is found by a second query on the trimmed name. RetornaID matches the
                ' name exactly, not case-insensitively, so it finds the row just inserted.
                GeraLog(minhaSESSAO, TiposLog.UsuariosInclusao, "ID " & RetornaID(DadosUsuario.Nome))

                Return ResultadoGravacaoUsuario.OK
            End If
        Catch ex As Exception
            Throw
        End Try

    End Function

    'ALTERAÇÃO DE USUÁRIO
    Public Function AlterarUsuario(ByVal UsuarioID As Integer, ByVal DadosUsuario As stuUSUARIOS) As ResultadoGravacaoUsuario
        ' Works like IncluirUsuario, but the checks feed resChk, and each later check runs only
        ' while resChk is still OK. The first failure is therefore returned, and the update runs
        ' only when every check passed.
        Try
            Dim resRestricoesCadastro As RestricoesCadastros = New RestricoesCadastros(minhaSESSAO)
            ' A True restriction result for the change action returns OK with no validation and no
            ' update.
            Dim usuRestricaoCadastro As Boolean = resRestricoesCadastro.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Usuarios, RestricoesCadastros.TiposAcao.Alterar)
            If usuRestricaoCadastro = True Then Return ResultadoGravacaoUsuario.OK

            Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

            Dim resChk As ResultadoGravacaoUsuario
            resChk = Checa_Dados(DadosUsuario, mDB)
            If (Not resChk = ResultadoGravacaoUsuario.OK) Then Return resChk

            ' A missing ID makes the result RegistroNaoEncontrado, which also skips the name check
            ' below.
            If (Not mDB.TemRegistros("SELECT ID FROM usuarios WHERE ID = " & UsuarioID, 0)) Then
                resChk = ResultadoGravacaoUsuario.RegistroNaoEncontrado
            End If

            If (resChk = ResultadoGravacaoUsuario.OK) Then
                ' Excluding the row's own ID lets a user keep or re-case their name. For example,
                ' user 5 renamed from "ana" to "Ana" finds no other match and passes, while
                ' another user already named "ANA" yields NomeJaExistente.
                If (mDB.TemRegistros("SELECT ID FROM usuarios WHERE ID <> " & UsuarioID & " AND ucase(nome) = '" & DadosUsuario.Nome.ToUpper & "'", 0)) Then
                    resChk = ResultadoGravacaoUsuario.NomeJaExistente
                End If
            End If

            If (resChk = ResultadoGravacaoUsuario.OK) Then

                ' Every column is rewritten from DadosUsuario, passwords included. Callers should
                ' start from a full record, for example from LocalizarUsuario, or unset fields
                ' overwrite stored values with empty ones. The creation columns are not touched.
                mDB.Inicia_Update("usuarios")
                mDB.Insere_Campo("nome", DadosUsuario.Nome, TiposCampos.Texto)

                mDB.Insere_Campo("administrador", DadosUsuario.Administrador, TiposCampos.Logico)

                mDB.Insere_Campo("senha_entrada", EncryptData(DadosUsuario.SenhaEntrada), TiposCampos.Texto)
                mDB.Insere_Campo("senha_alteracao", EncryptData(DadosUsuario.SenhaAlteracao), TiposCampos.Texto)
                mDB.Insere_Campo("senha_comunicacao", EncryptData(DadosUsuario.SenhaComunicacao), TiposCampos.Texto)
                mDB.Insere_Campo("senha_cadastro", EncryptData(DadosUsuario.SenhaCadastro), TiposCampos.Texto)
                mDB.Insere_Campo("senha_exclusao", EncryptData(DadosUsuario.SenhaExclusao), TiposCampos.Texto)

                mDB.Insere_Campo("dica_senha_entrada", DadosUsuario.DicaSenhaEntrada, TiposCampos.Texto)
                mDB.Insere_Campo("validade_senha_entrada", DadosUsuario.ValidadeSenhaEntrada, TiposCampos.DataHora)
                mDB.Insere_Campo("mensalidade_alterar", DadosUsuario.MensalidadeAlterar, TiposCampos.Logico)
                mDB.Insere_Campo("mensalidade_excluir", DadosUsuario.MensalidadeExcluir, TiposCampos.Logico)
                mDB.Insere_Campo("bloqueado", DadosUsuario.Bloqueado, TiposCampos.Logico)
                mDB.Insere_Campo("desativado", DadosUsuario.Desativado, TiposCampos.Logico)
                mDB.Insere_Campo("bloquear_estado_pessoas", DadosUsuario.BloquearEstadoPessoas, TiposCampos.Logico)
                mDB.Insere_Campo("bloquear_principal", DadosUsuario.BloquearPrincipal, TiposCampos.Logico)

                If ESPECIAL_SMARTPOINT_FLASH Then
                    mDB.Insere_Campo("somente_liberacoes_extras", DadosUsuario.SomenteLiberacaoExtra, TiposCampos.Logico)
                End If
                If ESPECIAL_CONECTA_LIBERACAO Then
                    mDB.Insere_Campo("habilitar_liberacao_manual", DadosUsuario.HabilitarLiberaçãoManual, TiposCampos.Logico)
                    mDB.Insere_Campo("liberacao_equipamentos", DadosUsuario.EquipamentosLiberacao, TiposCampos.Texto)
                End If

                If AcademiaOuClube() Then
                    If DadosUsuario.ContaCorrente <> 0 Then
                        mDB.Insere_Campo("conta_corrente_id", DadosUsuario.ContaCorrente, TiposCampos.Inteiro)
                    Else
                        mDB.Insere_Campo("conta_corrente_id", System.DBNull.Value, TiposCampos.Inteiro)
                    End If
                    mDB.Insere_Campo("incluir_conta", DadosUsuario.PermiteIncluirContas, TiposCampos.Logico)
                    mDB.Insere_Campo("incluir_conta_senha", EncryptData(DadosUsuario.SenhaIncluirContas), TiposCampos.Texto)
                    mDB.Insere_Campo("alterar_conta", DadosUsuario.PermiteAlterarContas, TiposCampos.Logico)
                    mDB.Insere_Campo("alterar_conta_senha", EncryptData(DadosUsuario.SenhaAlterarContas), TiposCampos.Texto)
                    mDB.Insere_Campo("excluir_conta", DadosUsuario.PermiteExcluirContas, TiposCampos.Logico)
                    mDB.Insere_Campo("excluir_conta_senha", EncryptData(DadosUsuario.SenhaExcluirContas), TiposCampos.Texto)
                    mDB.Insere_Campo("incluir_pagto", DadosUsuario.PermiteIncluirPagtos, TiposCampos.Logico)
                    mDB.Insere_Campo("incluir_pagto_senha", EncryptData(DadosUsuario.SenhaIncluirPagtos), TiposCampos.Texto)
                    mDB.Insere_Campo("alterar_pagto", DadosUsuario.PermiteAlterarPagtos, TiposCampos.Logico)
                    mDB.Insere_Campo("alterar_pagto_senha", EncryptData(DadosUsuario.SenhaAlterarPagtos), TiposCampos.Texto)
                    mDB.Insere_Campo("excluir_pagto", DadosUsuario.PermiteExcluirPagtos, TiposCampos.Logico)
                    mDB.Insere_Campo("excluir_pagto_senha", EncryptData(DadosUsuario.SenhaExcluirPagtos), TiposCampos.Texto)
                End If

                mDB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                mDB.Insere_Campo("alteracao_data", Now, TiposCampos.DataHora)
                ' Restricts the update to the single row checked above.
                mDB.Insere_Where("id", UsuarioID, TiposCampos.Inteiro, "=")

                mDB.Atualiza()


                GeraLog(minhaSESSAO, TiposLog.UsuariosAlteracao, "ID " & UsuarioID)

            End If

            ' Returns OK after a successful update, or the first failure found, in which case
            ' nothing was written.
            Return resChk
        Catch ex As Exception
            Throw
        End Try
    End Function

    'RETORNA FALSE SE A SENHA DO ADMINISTRADOR AINDA NÃO FOI CADASTRADA
    Public Function MostrarAvisoSenhaAdministrador() As Boolean
        ' When the config value is present and converts to True, the warning is suppressed. CBool
        ' throws if the stored text is not a valid boolean.
        Dim avisoSenha As String
        avisoSenha = minhaSESSAO.LerConfig("Nao_Exibir_Aviso_Senha_Login")
        If (avisoSenha <> "") Then
            If CBool(minhaSESSAO.LerConfig("Nao_Exibir_Aviso_Senha_Login")) Then
                Return False
            End If
        End If
        Dim usuariosDados As DataTable
        Dim consultas As Consultas = New Consultas(minhaSESSAO)

        ' Rows come highest ID first. True only when the table has exactly two rows and the newer
        ' one has an empty or NULL entry password. DBNull.ToString gives "", so NULL counts as
        ' empty. For example, IDs 1 and 2 with ID 2 unset gives True, and any third user gives
        ' False.
        usuariosDados = consultas.RetornaTabela("select senha_entrada from usuarios order by id desc", 0, False)

        If usuariosDados.Rows.Count = 2 AndAlso usuariosDados.Rows(0).Item(0).ToString.Length = 0 Then Return True

        Return False
    End Function

    'EXCLUSÃO DE USUÁRIO
    Public Function ExcluirUsuario(ByVal UsuarioID As Integer) As ResultadoExclusaoUsuario
        ' The checks run in order: restriction, session user, boleto history (club and academy
        ' only), logs, and the auto-service config. Messages and then the user row are deleted
        ' only after every check passes.
        Try
            Dim resRestricoesCadastro As RestricoesCadastros = New RestricoesCadastros(minhaSESSAO)
            Dim usuRestricaoCadastro As Boolean = resRestricoesCadastro.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Usuarios, RestricoesCadastros.TiposAcao.Excluir)
            ' A True restriction result for the delete action returns OK and deletes nothing.
            If usuRestricaoCadastro = True Then Return ResultadoExclusaoUsuario.OK
            Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim retorno As ResultadoExclusaoUsuario
            Dim linhasAfetadas As Integer

            ' Tests the logged-in user's ID, not UsuarioID. A session with ID 0 cannot delete
            ' anyone.
            If minhaSESSAO.DadosUsuario.ID = 0 Then
                Return ResultadoExclusaoUsuario.UsuarioNaoEncontrado
            Else
                If AcademiaOuClube() Then
                    ' Any boleto history row recorded by this user blocks deletion. This check
                    ' runs only for the club and academy system types.
                    If mDB.TemRegistros("select id from boletos_historico where usuario_id = " & UsuarioID, 0) Then
                        Return ResultadoExclusaoUsuario.RegistrosRelacionados
                    End If
                End If

                ' Any log row pointing at the user blocks deletion, in every system type.
                If mDB.TemRegistros("select id from logs where usuario_id = " & UsuarioID, 0) Then
                    Return ResultadoExclusaoUsuario.RegistrosRelacionados
                End If

                Dim complemento As String = minhaSESSAO.LerConfig("CONFIG_Auto_Atendimento")
                If Not String.IsNullOrEmpty(complemento) Then
                    ' The config is pipe-separated, and its first element is compared as an
                    ' integer. For example, "7|..." blocks deleting user 7. CInt throws if that
                    ' element is not numeric.
                    Dim auto() As String = complemento.Split("|"c)
                    If CInt(auto(0)) = UsuarioID Then
                        Return ResultadoExclusaoUsuario.RegistrosEmConfigAutoAtendimento
                    End If
                End If

                ' Messages sent by and addressed to the user are deleted before the user row, each
                ' through its own Atualiza. Their affected-row counts are ignored.
                mDB.Inicia_Delete("usuarios_mensagens")
                mDB.Insere_Where("remetente_id", UsuarioID, TiposCampos.Inteiro, "=")
                mDB.Atualiza()
                mDB.Inicia_Delete("usuarios_mensagens")
                mDB.Insere_Where("destino_id", UsuarioID, TiposCampos.Inteiro, "=")
                mDB.Atualiza()
                mDB.Inicia_Delete("usuarios")
                mDB.Insere_Where("id", UsuarioID, TiposCampos.Inteiro, "=")
                ' Only this count decides the result. Zero rows means the ID did not exist, and
                ' RegistroNaoEncontrado is returned without logging.
                linhasAfetadas = mDB.Atualiza()

                If linhasAfetadas = 0 Then
                    Return ResultadoExclusaoUsuario.RegistroNaoEncontrado
                End If

                GeraLog(minhaSESSAO, TiposLog.UsuariosExclusao, "ID " & UsuarioID)

                retorno = ResultadoExclusaoUsuario.OK
            End If
            ' Reached only on the success path, where retorno has been set to OK.
            Return retorno

        Catch ex As Exception
            'NÃO PERMITE EXCLUSÃO
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Matches nome exactly as given, without upper-casing, unlike TentaLogin. A name rejected by
    ''' AntiSQLIn returns False without querying. DadosUsuario is filled only when a row exists.
    ''' LoadData leaves NULL-column fields unchanged, so pass a fresh structure.
    ''' </summary>
    Public Function LocalizarUsuario(ByVal NomeUsuario As String, ByRef DadosUsuario As stuUSUARIOS) As Boolean
        Try
            Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim mDT As DataTable

            If mDB.AntiSQLIn(NomeUsuario) = True Then Return False
            mDT = mDB.RetornaTabela("SELECT * FROM usuarios WHERE nome = '" & NomeUsuario & "'", 0)
            If (mDT.Rows.Count <> 0) Then
                LoadData(mDT, DadosUsuario)
                LocalizarUsuario = True
                mDT.Dispose()
            Else
                LocalizarUsuario = False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 when the name is rejected by AntiSQLIn or no row matches. If several rows share
    ''' the exact name, the first row's ID is returned.
    ''' </summary>
    Public Function RetornaID(ByVal NomeUsuario As String) As Integer
        Try
            RetornaID = 0
            Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim mDT As DataTable

            If mDB.AntiSQLIn(NomeUsuario) = True Then Return 0
            mDT = mDB.RetornaTabela("SELECT ID FROM usuarios WHERE nome = '" & NomeUsuario & "'", 0)
            If (mDT.Rows.Count <> 0) Then
                RetornaID = CInt(mDT.Rows(0).Item(0))
            End If
            mDT.Dispose()
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns "" when no row has this ID. CStr on a NULL nome would throw.
    ''' </summary>
    Public Function RetornaNome(ByVal IDUsuario As Integer) As String
        Try
            RetornaNome = ""
            Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim mDT As DataTable

            mDT = mDB.RetornaTabela("SELECT nome FROM usuarios WHERE id = " & IDUsuario, 0)
            If (mDT.Rows.Count <> 0) Then
                RetornaNome = CStr(mDT.Rows(0).Item(0))
            End If
            mDT.Dispose()

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Same as the name overload, but looks up by ID with no character screening, since the value
    ''' is an integer.
    ''' </summary>
    Public Function LocalizarUsuario(ByVal UsuarioID As Integer, ByRef DadosUsuario As stuUSUARIOS) As Boolean
        Try
            Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim mDT As DataTable

            mDT = mDB.RetornaTabela("SELECT * FROM USUARIOS WHERE ID = " & UsuarioID, 0)
            If (mDT.Rows.Count <> 0) Then
                LoadData(mDT, DadosUsuario)
                LocalizarUsuario = True
                mDT.Dispose()
            Else
                LocalizarUsuario = False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Resolves the outcome in two stages: first the name and password, then, only if those pass,
    ''' the account state checks. DadosUsuario is filled only when the final result is OK, and is
    ''' left untouched otherwise.
    ''' </summary>
    Public Function TentaLogin(ByVal Nome As String, ByVal Senha As String, ByRef DadosUsuario As stuUSUARIOS) As ResultadoLoginUsuario
        Try
            Dim SenhaIncorretaBanco As String = ""
            Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim mDT As DataTable

            ' A name rejected by AntiSQLIn is reported as an unknown name before any query runs.
            If mDB.AntiSQLIn(Nome) = True Then Return ResultadoLoginUsuario.NomeIncorreto

            ' The name "system", in any letter case, can never log in through this method.
            If String.Equals(Nome, "system", StringComparison.CurrentCultureIgnoreCase) = True Then Return ResultadoLoginUsuario.NomeIncorreto

            ' The lookup is case-insensitive, so "ANA" and "ana" reach the same row. Only the
            ' first returned row is used.
            mDT = mDB.RetornaTabela("SELECT * FROM USUARIOS WHERE UCASE(NOME) = '" & Nome.ToUpper & "'", 0)
            If (mDT.Rows.Count <> 0) Then
                TentaLogin = ResultadoLoginUsuario.OK
                ' The stored value is decrypted and compared case-sensitively. A NULL column
                ' accepts only an empty or Nothing attempt. Decryption throws if the column holds
                ' text that EncryptData did not produce.
                If Not IsDBNull(mDT.Rows(0)("senha_entrada")) Then
                    SenhaIncorretaBanco = CStr(mDT.Rows(0)("senha_entrada"))
                    SenhaIncorretaBanco = DecryptData(SenhaIncorretaBanco)
                    If (String.Compare(SenhaIncorretaBanco, Senha) <> 0) Then
                        TentaLogin = ResultadoLoginUsuario.SenhaIncorreta
                    End If
                Else
                    If (Not String.IsNullOrEmpty(Senha)) Then
                        TentaLogin = ResultadoLoginUsuario.SenhaIncorreta
                    End If
                End If
            Else
                TentaLogin = ResultadoLoginUsuario.NomeIncorreto
            End If

            ' Each check below overwrites the previous result, so the last one that holds wins.
            ' For example, a user who is both blocked and deactivated gets UsuarioDesativado.
            If (TentaLogin = ResultadoLoginUsuario.OK) Then
                If Not IsDBNull(mDT.Rows(0)("validade_senha_entrada")) Then
                    ' Only the date part of Now is used, so a validity equal to today still passes
                    ' and yesterday's date expires.
                    If CDate(mDT.Rows(0)("validade_senha_entrada")) < Now.Date Then
                        TentaLogin = ResultadoLoginUsuario.SenhaExpirada
                    End If
                End If

                If CBool(mDT.Rows(0)("bloqueado")) Then
                    TentaLogin = ResultadoLoginUsuario.UsuarioBloqueado
                End If

                If CBool(mDT.Rows(0)("desativado")) Then
                    TentaLogin = ResultadoLoginUsuario.UsuarioDesativado
                End If

                If ESPECIAL_SMARTPOINT_FLASH Then
                    If CBool(mDT.Rows(0)("somente_liberacoes_extras")) Then
                        TentaLogin = ResultadoLoginUsuario.UsuarioSomenteLiberacaoExtra
                    End If
                End If

                ' Applies to the main system type and the two club and academy types. In other
                ' system types, the bloquear_principal column is ignored here.
                If (minhaSESSAO.TipoSistema = TiposSistema.SistemaPrincipal Or minhaSESSAO.TipoSistema = TiposSistema.ClubeNet Or minhaSESSAO.TipoSistema = TiposSistema.AcademiaNet) AndAlso CBool(mDT.Rows(0)("bloquear_principal")) Then
                    TentaLogin = ResultadoLoginUsuario.SistemaPrincipalBloqueado
                End If

                ' Depends only on the session, not the user. In the consumption module without
                ' current-account control, every otherwise valid login ends with this result.
                If minhaSESSAO.TipoSistema = TiposSistema.ModuloConsumo AndAlso minhaSESSAO.UsaControleDeContaCorrente() = False Then
                    TentaLogin = ResultadoLoginUsuario.ConsumoContaCorrenteDesativado
                End If
            End If

            ' Only a full OK loads the row. The table is disposed on every path that reaches this
            ' point.
            If (TentaLogin = ResultadoLoginUsuario.OK) Then LoadData(mDT, DadosUsuario)
            mDT.Dispose()

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Stamps ultimo_login with the current time, passed as text. The Login log entry is written
    ''' whether or not a row matched UsuarioID.
    ''' </summary>
    Public Sub RegistraLogin(ByVal UsuarioID As Integer)
        Try
            Dim linhasAfetadas As Integer
            Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

            mDB.Inicia_Update("usuarios")
            mDB.Insere_Campo("ultimo_login", Now.ToString, TiposCampos.DataHora)
            mDB.Insere_Where("id", UsuarioID, TiposCampos.Inteiro, "=")
            linhasAfetadas = mDB.Atualiza()

            GeraLog(minhaSESSAO, TiposLog.Login, "SISTEMA: " & minhaSESSAO.NomeSistema)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the name case-insensitively. Returns True whenever the user exists; if the hint is
    ''' NULL, DicaSenha keeps the value the caller passed in. A name rejected by AntiSQLIn returns
    ''' False.
    ''' </summary>
    Public Function RetornaDicaSenha(ByVal NomeUsuario As String, ByRef DicaSenha As String) As Boolean
        Try
            Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim mDT As DataTable

            If mDB.AntiSQLIn(NomeUsuario) = True Then Return False
            mDT = mDB.RetornaTabela("SELECT dica_senha_entrada FROM usuarios WHERE ucase(nome) = '" & NomeUsuario.ToUpper & "'", 0)

            If mDT.Rows.Count <> 0 Then
                If Not IsDBNull(mDT.Rows(0).Item(0)) Then DicaSenha = CStr(mDT.Rows(0).Item(0))
                RetornaDicaSenha = True
                mDT.Dispose()
            Else
                RetornaDicaSenha = False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Inserts one user-to-classification pair with no duplicate check. Returns True when the
    ''' insert reports at least one affected row.
    ''' </summary>
    Public Function IncluiUsuariosClassificacoes(ByVal UsuarioID As Integer, ByVal ClassifID As Integer) As Boolean
        Dim linhasAfetadas As Integer

        Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

        mDB.Inicia_Insert("usuarios_restricoes_classif")
        mDB.Insere_Campo("usuario_id", UsuarioID, TiposCampos.Inteiro)
        mDB.Insere_Campo("classificacao_id", ClassifID, TiposCampos.Inteiro)
        linhasAfetadas = mDB.Atualiza()

        If (linhasAfetadas <> 0) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Removes just one pair. False means no such pair existed.
    ''' </summary>
    Public Function ApagaUsuariosClassificacoes(ByVal UsuarioID As Integer, ByVal ClassifID As Integer) As Boolean
        Dim linhasAfetadas As Integer

        Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

        mDB.Inicia_Delete("usuarios_restricoes_classif")
        mDB.Insere_Where("usuario_id", UsuarioID, TiposCampos.Inteiro, "=")
        mDB.Insere_Where("classificacao_id", ClassifID, TiposCampos.Inteiro, "=")
        linhasAfetadas = mDB.Atualiza()

        If (linhasAfetadas <> 0) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Clears all classification restrictions of the user. False only means there were none, not
    ''' that anything failed.
    ''' </summary>
    Public Function ApagaUsuariosClassificacoes(ByVal UsuarioID As Integer) As Boolean
        Dim linhasAfetadas As Integer

        Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

        mDB.Inicia_Delete("usuarios_restricoes_classif")
        mDB.Insere_Where("usuario_id", UsuarioID, TiposCampos.Inteiro, "=")
        linhasAfetadas = mDB.Atualiza()

        If (linhasAfetadas <> 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds a parenthesised, comma-separated ID list, such as "(3, 8, 12)" for three rows, ready
    ''' for an SQL IN clause. Returns an empty string when the user has no rows, so callers must
    ''' check for that before embedding it.
    ''' </summary>
    Public Function RetornaRestricoesClassif(ByVal UsuarioID As Integer) As String
        Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)
        Dim mDT As DataTable

        Dim classifs As New StringBuilder

        mDT = mDB.RetornaTabela("SELECT classificacao_id FROM usuarios_restricoes_classif  WHERE usuario_id = " & UsuarioID, 0)

        If (mDT.Rows.Count <> 0) Then
            classifs.Append("(")

            For i As Integer = 0 To mDT.Rows.Count - 1
                classifs.Append(CStr(mDT.Rows(i)(0)))
                If (i <> mDT.Rows.Count - 1) Then classifs.Append(", ")
            Next

            classifs.Append(")")
        End If

        Return classifs.ToString
    End Function

    ''' <summary>
    ''' Same pattern as IncluiUsuariosClassificacoes, applied to the company restriction table.
    ''' </summary>
    Public Function IncluiUsuariosEmpresas(ByVal UsuarioID As Integer, ByVal EmpresaID As Integer) As Boolean
        Dim linhasAfetadas As Integer

        Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

        mDB.Inicia_Insert("usuarios_restricoes_empresa")
        mDB.Insere_Campo("usuario_id", UsuarioID, TiposCampos.Inteiro)
        mDB.Insere_Campo("empresa_id", EmpresaID, TiposCampos.Inteiro)
        linhasAfetadas = mDB.Atualiza()

        If (linhasAfetadas <> 0) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Deletes one user-to-company pair. Returns False when the pair was absent.
    ''' </summary>
    Public Function ApagaUsuariosEmpresas(ByVal UsuarioID As Integer, ByVal EmpresaID As Integer) As Boolean
        Dim linhasAfetadas As Integer

        Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

        mDB.Inicia_Delete("usuarios_restricoes_empresa")
        mDB.Insere_Where("usuario_id", UsuarioID, TiposCampos.Inteiro, "=")
        mDB.Insere_Where("empresa_id", EmpresaID, TiposCampos.Inteiro, "=")
        linhasAfetadas = mDB.Atualiza()

        If (linhasAfetadas <> 0) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Deletes every company restriction of the user. Returns False when none existed.
    ''' </summary>
    Public Function ApagaUsuariosEmpresas(ByVal UsuarioID As Integer) As Boolean
        Dim linhasAfetadas As Integer

        Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

        mDB.Inicia_Delete("usuarios_restricoes_empresa")
        mDB.Insere_Where("usuario_id", UsuarioID, TiposCampos.Inteiro, "=")
        linhasAfetadas = mDB.Atualiza()

        If (linhasAfetadas <> 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns "(1, 4)"-style text of company IDs, or an empty string when the user has none. The
    ''' variable name is reused from the classification version.
    ''' </summary>
    Public Function RetornaRestricoesEmpresas(ByVal UsuarioID As Integer) As String
        Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)
        Dim mDT As DataTable

        Dim classifs As New StringBuilder

        mDT = mDB.RetornaTabela("SELECT empresa_id FROM usuarios_restricoes_empresa  WHERE usuario_id = " & UsuarioID, 0)

        If (mDT.Rows.Count <> 0) Then
            classifs.Append("(")

            For i As Integer = 0 To mDT.Rows.Count - 1
                classifs.Append(CStr(mDT.Rows(i)(0)))
                If (i <> mDT.Rows.Count - 1) Then classifs.Append(", ")
            Next

            classifs.Append(")")
        End If

        Return classifs.ToString
    End Function

    ''' <summary>
    ''' A menu name rejected by AntiSQLIn returns False without inserting, so such a name can never
    ''' be restricted. No duplicate check is made.
    ''' </summary>
    Public Function IncluiRestricaoMenu(ByVal UsuarioID As Integer, ByVal NomeMenu As String) As Boolean
        Dim linhasAfetadas As Integer

        Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)
        If mDB.AntiSQLIn(NomeMenu) = True Then Return False

        mDB.Inicia_Insert("usuarios_menus")
        mDB.Insere_Campo("usuario_id", UsuarioID, TiposCampos.Inteiro)
        mDB.Insere_Campo("nome_menu", NomeMenu, TiposCampos.Texto)
        linhasAfetadas = mDB.Atualiza()

        If (linhasAfetadas <> 0) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Deletes by the restriction row's own ID, not by user and menu name.
    ''' </summary>
    Public Function ApagaRestricaoMenu(ByVal RestricaoID As Integer) As Boolean
        Dim linhasAfetadas As Integer

        Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

        mDB.Inicia_Delete("usuarios_menus")
        mDB.Insere_Where("id", RestricaoID, TiposCampos.Inteiro, "=")
        linhasAfetadas = mDB.Atualiza()

        If (linhasAfetadas <> 0) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Removes every menu restriction of the user. Returns False when there were none.
    ''' </summary>
    Public Function ApagaRestricaoMenuTodos(ByVal UsuarioID As Integer) As Boolean
        Dim linhasAfetadas As Integer

        Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

        mDB.Inicia_Delete("usuarios_menus")
        mDB.Insere_Where("usuario_id", UsuarioID, TiposCampos.Inteiro, "=")
        linhasAfetadas = mDB.Atualiza()

        If (linhasAfetadas <> 0) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Reads the column chosen by CampoTipoSenha and tests the raw stored text, without decrypting.
    ''' NULL or empty gives False, as does a missing user. For Tecnica, the column is "id", so any
    ''' existing user gives True.
    ''' </summary>
    Public Function ExisteSenhaCadastrada(ByVal IDUsuario As Integer, ByVal Tipo As TipoSenha) As Boolean
        Dim consultas As Consultas = New Consultas(minhaSESSAO)
        Dim sqlSENHA As New StringBuilder
        Dim dtSENHA As New DataTable
        Dim resReturno As Boolean

        sqlSENHA.Append("SELECT ")
        sqlSENHA.Append(CampoTipoSenha(Tipo))
        sqlSENHA.Append(" FROM usuarios WHERE id = ")
        sqlSENHA.Append(IDUsuario)

        dtSENHA = consultas.RetornaTabela(sqlSENHA.ToString, 0, False)

        If dtSENHA.Rows.Count > 0 Then
            If dtSENHA.Rows(0).Item(0).ToString.Length <> 0 Then
                resReturno = True
            End If
        End If

        dtSENHA.Dispose()

        Return resReturno
    End Function

    ''' <summary>
    ''' Tecnica is checked against a fixed literal with no lookup. Entrada always returns False
    ''' here; VerificaSenhaEntrada handles that type. Every other type decrypts its column, and a
    ''' missing user or NULL value leaves senha empty, so only an empty or Nothing attempt matches.
    ''' </summary>
    Public Function VerificaSenha(ByVal UsuarioID As Integer, ByVal Tipo As TipoSenha, ByVal SenhaTentativa As String) As Boolean
        Dim consultas As Consultas = New Consultas(minhaSESSAO)
        Dim sqlSENHA As New StringBuilder
        Dim dtSENHA As New DataTable
        Dim senha As String = ""
        Dim campo As String = CampoTipoSenha(Tipo)
        Dim resReturno As Boolean

        If Tipo = TipoSenha.Tecnica Then
            ' The literal is compared as text, without consulting the database.
            If SenhaTentativa = "43690" Then

                resReturno = True
            End If
        ElseIf Tipo = TipoSenha.Entrada Then
            resReturno = False

        Else

            sqlSENHA.Append("SELECT ")
            sqlSENHA.Append(campo)
            sqlSENHA.Append(" FROM usuarios WHERE id = ")
            sqlSENHA.Append(UsuarioID)

            dtSENHA = consultas.RetornaTabela(sqlSENHA.ToString, 0, False)

            If Not dtSENHA.Rows.Count = 0 Then
                If Not IsDBNull(dtSENHA.Rows(0).Item(0)) Then
                    senha = dtSENHA.Rows(0).Item(0).ToString
                End If
            End If

            ' VB string equality treats Nothing and "" as equal, so a Nothing attempt matches an
            ' unset password.
            If DecryptData(senha) = SenhaTentativa Then

                resReturno = True
            End If

        End If

        Return resReturno
    End Function

    ''' <summary>
    ''' Same lookup-and-decrypt path as VerificaSenha, fixed to the senha_entrada column. A missing
    ''' user or NULL value compares against an empty string.
    ''' </summary>
    Public Function VerificaSenhaEntrada(ByVal UsuarioID As Integer, ByVal SenhaTentativa As String) As Boolean
        Dim consultas As Consultas = New Consultas(minhaSESSAO)
        Dim sqlSENHA As New StringBuilder
        Dim dtSENHA As New DataTable
        Dim senha As String = ""
        Dim campo As String = CampoTipoSenha(TipoSenha.Entrada)
        Dim resReturno As Boolean

        sqlSENHA.Append("SELECT ")
        sqlSENHA.Append(campo)
        sqlSENHA.Append(" FROM usuarios WHERE id = ")
        sqlSENHA.Append(UsuarioID)

        dtSENHA = consultas.RetornaTabela(sqlSENHA.ToString, 0, False)

        If Not dtSENHA.Rows.Count = 0 Then
            If Not IsDBNull(dtSENHA.Rows(0).Item(0)) Then
                senha = dtSENHA.Rows(0).Item(0).ToString
            End If
        End If

        If DecryptData(senha) = SenhaTentativa Then

            resReturno = True
        End If

        Return resReturno
    End Function

    ''' <summary>
    ''' Inserts one user-to-equipment pair with no duplicate check. Returns True when a row was
    ''' affected.
    ''' </summary>
    Public Function IncluiUsuariosEquipamentos(ByVal UsuarioID As Integer, ByVal EquipamentoID As Integer) As Boolean
        Dim linhasAfetadas As Integer

        Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

        mDB.Inicia_Insert("usuarios_restricoes_equips")
        mDB.Insere_Campo("usuario_id", UsuarioID, TiposCampos.Inteiro)
        mDB.Insere_Campo("equipamento_id", EquipamentoID, TiposCampos.Inteiro)
        linhasAfetadas = mDB.Atualiza()

        If (linhasAfetadas <> 0) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Deletes one user-to-equipment pair. Returns False when it was absent.
    ''' </summary>
    Public Function ApagaUsuariosEquipamentos(ByVal UsuarioID As Integer, ByVal EquipID As Integer) As Boolean
        Dim linhasAfetadas As Integer

        Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

        mDB.Inicia_Delete("usuarios_restricoes_equips")
        mDB.Insere_Where("usuario_id", UsuarioID, TiposCampos.Inteiro, "=")
        mDB.Insere_Where("equipamento_id", EquipID, TiposCampos.Inteiro, "=")
        linhasAfetadas = mDB.Atualiza()

        If (linhasAfetadas <> 0) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Deletes every equipment restriction of the user. Returns False when none existed.
    ''' </summary>
    Public Function ApagaUsuariosEquipamentos(ByVal UsuarioID As Integer) As Boolean
        Dim linhasAfetadas As Integer

        Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)

        mDB.Inicia_Delete("usuarios_restricoes_equips")
        mDB.Insere_Where("usuario_id", UsuarioID, TiposCampos.Inteiro, "=")
        linhasAfetadas = mDB.Atualiza()

        If (linhasAfetadas <> 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns equipment IDs as "(2, 9)"-style text for an IN clause, or an empty string when there
    ''' are none.
    ''' </summary>
    Public Function RetornaRestricoesEquipamentos(ByVal UsuarioID As Integer) As String
        Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)
        Dim mDT As DataTable

        Dim equips As New StringBuilder

        mDT = mDB.RetornaTabela("SELECT equipamento_id FROM usuarios_restricoes_equips  WHERE usuario_id = " & UsuarioID, 0)

        If (mDT.Rows.Count <> 0) Then
            equips.Append("(")

            For i As Integer = 0 To mDT.Rows.Count - 1
                equips.Append(CStr(mDT.Rows(i)(0)))
                If (i <> mDT.Rows.Count - 1) Then equips.Append(", ")
            Next

            equips.Append(")")
        End If

        Return equips.ToString
    End Function

    ''' <summary>
    ''' Binds both values as parameters instead of concatenating them into the SQL. Returns True
    ''' when at least one matching restriction row exists.
    ''' </summary>
    Public Function VerificaMenuRestrito(ByVal UsuarioID As Integer, ByVal NomeMenu As String) As Boolean
        Dim mDB As IDBConnection = Cria_Database(minhaSESSAO)
        Dim dt As DataTable

        mDB.PreparaSelectComando("select id from usuarios_menus where usuario_id = @usuario_id and nome_menu = @nome_menu", 0)
        mDB.Insere_Parametro("@usuario_id", UsuarioID, TiposCampos.Inteiro)
        mDB.Insere_Parametro("@nome_menu", NomeMenu, TiposCampos.Texto)

        dt = mDB.RetornaSelectComando

        ' TRUE OU FALSE
        Return dt.Rows.Count <> 0
    End Function

    ''' <summary>
    ''' Maps a password type to its users column. Tecnica, and any value outside the enum, falls to
    ''' Case Else and yields "id".
    ''' </summary>
    Private Function CampoTipoSenha(ByVal tipo As TipoSenha) As String
        Select Case tipo
            Case TipoSenha.Entrada
                Return "senha_entrada"
            Case TipoSenha.Alteracao
                Return "senha_alteracao"
            Case TipoSenha.Comunicacao
                Return "senha_comunicacao"
            Case TipoSenha.Cadastro
                Return "senha_cadastro"
            Case TipoSenha.Exclusao
                Return "senha_exclusao"

            Case TipoSenha.IncluirConta
                Return "incluir_conta_senha"
            Case TipoSenha.AlterarConta
                Return "alterar_conta_senha"
            Case TipoSenha.ExcluirConta
                Return "excluir_conta_senha"

            Case TipoSenha.IncluirPagto
                Return "incluir_pagto_senha"
            Case TipoSenha.AlterarPagto
                Return "alterar_pagto_senha"
            Case TipoSenha.ExcluirPagto
                Return "excluir_pagto_senha"

            Case Else
                Return "id"
        End Select
    End Function

    ''' <summary>
    ''' Copies the first row of a SELECT * result into Data. The ID, name and boolean columns are
    ''' converted without NULL checks, so a NULL in any of them throws. Columns checked for NULL
    ''' leave the matching field at its prior value when NULL.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuUSUARIOS)
        With xDT
            Data.ID = CInt(.Rows(0).Item("id"))
            Data.Nome = CStr(.Rows(0)("nome"))
            Data.Administrador = CBool(.Rows(0)("administrador"))

            ' Each base password is decrypted only when present. When the column is NULL, the
            ' field keeps whatever the structure already held.
            If (Not IsDBNull(.Rows(0)("senha_entrada"))) Then
                Data.SenhaEntrada = DecryptData(CStr(.Rows(0)("senha_entrada")))
            End If

            If (Not IsDBNull(.Rows(0)("senha_alteracao"))) Then
                Data.SenhaAlteracao = DecryptData(CStr(.Rows(0)("senha_alteracao")))
            End If

            If (Not IsDBNull(.Rows(0)("senha_comunicacao"))) Then
                Data.SenhaComunicacao = DecryptData(CStr(.Rows(0)("senha_comunicacao")))
            End If

            If (Not IsDBNull(.Rows(0)("senha_cadastro"))) Then
                Data.SenhaCadastro = DecryptData(CStr(.Rows(0)("senha_cadastro")))
            End If

            If (Not IsDBNull(.Rows(0)("senha_exclusao"))) Then
                Data.SenhaExclusao = DecryptData(CStr(.Rows(0)("senha_exclusao")))
            End If

            If (Not IsDBNull(.Rows(0)("dica_senha_entrada"))) Then
                Data.DicaSenhaEntrada = CStr(.Rows(0)("dica_senha_entrada"))
            End If

            If (Not IsDBNull(.Rows(0)("validade_senha_entrada"))) Then
                Data.ValidadeSenhaEntrada = CDate(.Rows(0)("validade_senha_entrada"))
            End If

            ' CBool requires these columns to be non-NULL.
            Data.MensalidadeAlterar = CBool(.Rows(0)("mensalidade_alterar"))
            Data.MensalidadeExcluir = CBool(.Rows(0)("mensalidade_excluir"))
            Data.Bloqueado = CBool(.Rows(0)("bloqueado"))
            Data.Desativado = CBool(.Rows(0)("desativado"))
            Data.BloquearEstadoPessoas = CBool(.Rows(0)("bloquear_estado_pessoas"))
            Data.BloquearPrincipal = CBool(.Rows(0)("bloquear_principal"))

            ' These reads must match the special-build flags used when writing. Reading a column
            ' the build does not have throws.
            If ESPECIAL_SMARTPOINT_FLASH Then
                Data.SomenteLiberacaoExtra = CBool(.Rows(0)("somente_liberacoes_extras"))
            End If
            If ESPECIAL_CONECTA_LIBERACAO Then
                Data.HabilitarLiberaçãoManual = CBool(.Rows(0)("habilitar_liberacao_manual"))
                If (Not IsDBNull(.Rows(0)("liberacao_equipamentos"))) Then
                    Data.EquipamentosLiberacao = CStr(.Rows(0)("liberacao_equipamentos"))
                End If
            End If

            ' NULL is mapped to 0, the same value the write methods convert to NULL.
            If AcademiaOuClube() Then
                If Not .Rows(0)("conta_corrente_id") Is DBNull.Value Then
                    Data.ContaCorrente = CInt(.Rows(0)("conta_corrente_id"))
                Else
                    Data.ContaCorrente = 0
                End If
            End If

            If (Not IsDBNull(.Rows(0)("ultimo_login"))) Then
                Data.UltimoLogin = CDate(.Rows(0)("ultimo_login"))
            End If

            ' The audit fields are filled independently, so a row never changed keeps the
            ' alteracao_ fields at their defaults.
            If (Not IsDBNull(.Rows(0)("criacao_usu_id"))) Then
                Data.ControleReg.CriacaoIDUsuario = CInt(.Rows(0)("criacao_usu_id"))
            End If

            If (Not IsDBNull(.Rows(0)("criacao_data"))) Then
                Data.ControleReg.CriacaoData = CDate(.Rows(0)("criacao_data"))
            End If

            If (Not IsDBNull(.Rows(0)("alteracao_usu_id"))) Then
                Data.ControleReg.AlteracaoIDUsuario = CInt(.Rows(0)("alteracao_usu_id"))
            End If

            If (Not IsDBNull(.Rows(0)("alteracao_data"))) Then
                Data.ControleReg.AlteracaoData = CDate(.Rows(0)("alteracao_data"))
            End If

            ' Unlike the base passwords, NULL account and payment passwords are set explicitly to
            ' String.Empty, so no prior value survives.
            If AcademiaOuClube() Then
                Data.PermiteIncluirContas = CBool(.Rows(0)("incluir_conta"))
                If .Rows(0)("incluir_conta_senha") IsNot DBNull.Value Then
                    Data.SenhaIncluirContas = DecryptData(.Rows(0)("incluir_conta_senha").ToString)
                Else
                    Data.SenhaIncluirContas = String.Empty
                End If
                Data.PermiteAlterarContas = CBool(.Rows(0)("alterar_conta"))
                If .Rows(0)("alterar_conta_senha") IsNot DBNull.Value Then
                    Data.SenhaAlterarContas = DecryptData(.Rows(0)("alterar_conta_senha").ToString)
                Else
                    Data.SenhaAlterarContas = String.Empty
                End If
                Data.PermiteExcluirContas = CBool(.Rows(0)("excluir_conta"))
                If .Rows(0)("excluir_conta_senha") IsNot DBNull.Value Then
                    Data.SenhaExcluirContas = DecryptData(.Rows(0)("excluir_conta_senha").ToString)
                Else
                    Data.SenhaExcluirContas = String.Empty
                End If
                Data.PermiteIncluirPagtos = CBool(.Rows(0)("incluir_pagto"))
                If .Rows(0)("incluir_pagto_senha") IsNot DBNull.Value Then
                    Data.SenhaIncluirPagtos = DecryptData(.Rows(0)("incluir_pagto_senha").ToString)
                Else
                    Data.SenhaIncluirPagtos = String.Empty
                End If
                Data.PermiteAlterarPagtos = CBool(.Rows(0)("alterar_pagto"))
                If .Rows(0)("alterar_pagto_senha") IsNot DBNull.Value Then
                    Data.SenhaAlterarPagtos = DecryptData(.Rows(0)("alterar_pagto_senha").ToString)
                Else
                    Data.SenhaAlterarPagtos = String.Empty
                End If
                Data.PermiteExcluirPagtos = CBool(.Rows(0)("excluir_pagto"))
                If .Rows(0)("excluir_pagto_senha") IsNot DBNull.Value Then
                    Data.SenhaExcluirPagtos = DecryptData(.Rows(0)("excluir_pagto_senha").ToString)
                Else
                    Data.SenhaExcluirPagtos = String.Empty
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Checks fields in a fixed order and returns the first failure. Nome is trimmed through the
    ''' ByRef argument, so the caller's copy carries the trimmed name into the write that follows.
    ''' Only the entry password can be reported as empty.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosUsuario As stuUSUARIOS, ByRef xDB As IDBConnection) As ResultadoGravacaoUsuario
        'CHECA SE O NOME DO USUÁRIO ESTÁ EM BRANCO
        If Not String.IsNullOrEmpty(DadosUsuario.Nome) Then DadosUsuario.Nome = DadosUsuario.Nome.Trim()
        If (String.IsNullOrEmpty(DadosUsuario.Nome) = True) Then Return Usuarios.ResultadoGravacaoUsuario.NomeVazio
        ' Whitespace-only counts as empty. When permitir_senha_vazia is set, this check is skipped
        ' and an empty entry password is accepted.
        If (Not permitir_senha_vazia AndAlso (String.IsNullOrEmpty(DadosUsuario.SenhaEntrada) OrElse DadosUsuario.SenhaEntrada.Trim.Equals(""))) Then Return Usuarios.ResultadoGravacaoUsuario.SenhaEntradaVazia

        ' CHECA SE CONTEM CARACTERES INVALIDOS NO NOME
        If (xDB.AntiSQLIn(DadosUsuario.Nome) = True) Then Return ResultadoGravacaoUsuario.NomeCaracsInvalidos

        ' Each password is screened by AntiSQLIn in plain text, before encryption. Characters that
        ' AntiSQLIn rejects therefore cannot appear in any password, even though the stored value
        ' is Base64.
        If (xDB.AntiSQLIn(DadosUsuario.SenhaEntrada) = True) Then Return ResultadoGravacaoUsuario.SenhaEntradaCaracsInvalidos

        If (xDB.AntiSQLIn(DadosUsuario.SenhaAlteracao) = True) Then Return ResultadoGravacaoUsuario.SenhaAlteracaoCaracsInvalidos

        If (xDB.AntiSQLIn(DadosUsuario.SenhaCadastro) = True) Then Return ResultadoGravacaoUsuario.SenhaCadastroCaracsInvalidos

        If (xDB.AntiSQLIn(DadosUsuario.SenhaComunicacao) = True) Then Return ResultadoGravacaoUsuario.SenhaComunicacaoCaracsInvalidos

        If (xDB.AntiSQLIn(DadosUsuario.SenhaExclusao) = True) Then Return ResultadoGravacaoUsuario.SenhaExclusaoCaracsInvalidos

        If (xDB.AntiSQLIn(DadosUsuario.DicaSenhaEntrada) = True) Then Return ResultadoGravacaoUsuario.DicaSenhaEntradaCaracsInvalidos

        If (xDB.AntiSQLIn(DadosUsuario.SenhaIncluirContas) = True) Then Return ResultadoGravacaoUsuario.SenhaIncluirContasCaracsInvalidos

        If (xDB.AntiSQLIn(DadosUsuario.SenhaAlterarContas) = True) Then Return ResultadoGravacaoUsuario.SenhaAlterarContasCaracsInvalidos

        If (xDB.AntiSQLIn(DadosUsuario.SenhaExcluirContas) = True) Then Return ResultadoGravacaoUsuario.SenhaExcluirContasCaracsInvalidos

        If (xDB.AntiSQLIn(DadosUsuario.SenhaIncluirPagtos) = True) Then Return ResultadoGravacaoUsuario.SenhaIncluirPagtosCaracsInvalidos

        If (xDB.AntiSQLIn(DadosUsuario.SenhaAlterarPagtos) = True) Then Return ResultadoGravacaoUsuario.SenhaAlterarPagtosCaracsInvalidos

        If (xDB.AntiSQLIn(DadosUsuario.SenhaExcluirPagtos) = True) Then Return ResultadoGravacaoUsuario.SenhaExcluirPagtosCaracsInvalidos

        ' The session user check comes after every field check. A field problem is therefore
        ' reported first, even when no user is logged in.
        If (minhaSESSAO.DadosUsuario.ID = 0) Then Return ResultadoGravacaoUsuario.UsuarioNaoEncontrado

        Return ResultadoGravacaoUsuario.OK
    End Function

#Region "Segurança"

    ''' <summary>
    ''' Derives a 16-byte key from the MD5 of the key constant and uses TripleDES in ECB mode with
    ''' default padding. It encrypts the UTF-8 bytes and returns Base64. Equal passwords give equal
    ''' stored text, and empty input returns "" without encrypting.
    ''' </summary>
    Private Function EncryptData(ByVal xDATA As String) As String
        If xDATA = "" Then Return ""
        Dim bytes() As Byte
        Dim mCriptograph As TripleDESCryptoServiceProvider
        Dim mEncryptor As ICryptoTransform
        Dim mHash As MD5CryptoServiceProvider
        Dim mEncoder As System.Text.ASCIIEncoding

        mCriptograph = New TripleDESCryptoServiceProvider()
        mHash = New MD5CryptoServiceProvider()
        mCriptograph.Key = mHash.ComputeHash(System.Text.Encoding.ASCII.GetBytes(minhaChave))
        mCriptograph.Mode = CipherMode.ECB
        mEncryptor = mCriptograph.CreateEncryptor

        mEncoder = New System.Text.ASCIIEncoding
        bytes = System.Text.Encoding.UTF8.GetBytes(xDATA)
        ' Padding rounds up to whole 8-byte blocks. For example, a 5-byte password becomes 8
        ' bytes, which is 12 Base64 characters; an 8-byte password becomes 16 bytes, which is 24
        ' characters.
        Return Convert.ToBase64String(mEncryptor.TransformFinalBlock(bytes, 0, bytes.Length))
    End Function

    ''' <summary>
    ''' Reverses EncryptData with the same key and mode, and returns "" for empty input. Text that
    ''' is not Base64, or not produced by EncryptData, makes FromBase64String or TransformFinalBlock
    ''' throw.
    ''' </summary>
    Private Function DecryptData(ByVal xDATA As String) As String
        If xDATA = "" Then Return ""
        Dim bytes() As Byte
        Dim mCriptograph As TripleDESCryptoServiceProvider
        Dim mDecriptor As ICryptoTransform
        Dim mHash As MD5CryptoServiceProvider

        mCriptograph = New TripleDESCryptoServiceProvider()
        mHash = New MD5CryptoServiceProvider()
        mCriptograph.Key = mHash.ComputeHash(System.Text.Encoding.ASCII.GetBytes(minhaChave))
        mCriptograph.Mode = CipherMode.ECB

        mDecriptor = mCriptograph.CreateDecryptor

        bytes = Convert.FromBase64String(xDATA)
        Return System.Text.Encoding.UTF8.GetString(mDecriptor.TransformFinalBlock(bytes, 0, bytes.Length))
    End Function

#End Region

    ''' <summary>
    ''' True for the club and academy system types. It gates the account columns in the writes,
    ''' LoadData, and the boleto check in ExcluirUsuario, so all of them switch together.
    ''' </summary>
    Private Function AcademiaOuClube() As Boolean
        'VERIFICA SE É ACADEMIA OU CLUBE

        If minhaSESSAO.TipoSistema = TiposSistema.ClubeNet Or minhaSESSAO.TipoSistema = TiposSistema.AcademiaNet Then
            Return True
        Else
            Return False
        End If

    End Function

End Class
