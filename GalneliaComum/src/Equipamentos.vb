' Reads and writes rows of the equipamentos table and the tables that hang off it: consistencies,
' time between accesses, digital-print sends and the station and communicating markers. Every
' public method builds its own connection through modPUBLICO.Cria_Database from the session held
' in minhaSESSAO, and that session also supplies the user ID for audit columns and logs and the
' system type that decides whether the group-access columns are read or written. Insert and update
' both run Checa_Dados first, which normalises the passed structure before the duplicate checks
' and the column writes that follow. LoadData is shared by both LocalizarEquipamento overloads to
' turn one row into a stuEQUIPAMENTO.
Imports System.Text.Encoding
Imports Galnelia.DBA
Imports System.Text
Imports Galnelia.Comum.Equipamentos
Imports System.Data.SqlClient
Imports System.Linq

Public Class Equipamentos

    ''' <summary>
    ''' Session passed to every Cria_Database call and read for DadosUsuario.ID (audit columns, log
    ''' entries, the UsuarioNaoEncontrado checks) and for TipoSistema, which gates the
    ''' acesso_grupo_* columns in the insert, update, select and load code.
    ''' </summary>
    Private minhaSESSAO As Sessao

    ''' <summary>
    ''' The instance keeps only this session reference, so all later calls run against whatever
    ''' database and user that session points to.
    ''' </summary>
    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    ''' <summary>
    ''' Outcome of ExcluirEquipamento; each RegistrosEm value names the dependent table whose rows
    ''' stopped the delete, and the first dependency found in the method's check order is the one
    ''' reported.
    ''' </summary>
    Public Enum ResultadoExclusaoEquipamento As Byte
        OK
        RegistrosEmAcessos
        RegistrosEmEquipamentosConsistencia
        RegistrosEmControladorID
        RegistrosEmNiveis
        RegistrosEmTempoEntreAcessos
        RegistrosEmRestricoesUsuarios
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Outcome of IncluirEquipamento and AlterarEquipamento; Checa_Dados returns the first failing
    ''' rule in its own order, and the duplicate checks in the callers can replace
    ''' DescricaoJaExistente with IPJaExistente when both apply.
    ''' </summary>
    Public Enum ResultadoGravacaoEquipamento As Byte
        OK
        CodigoVazio
        CodigoCaracsInvalidos
        DescricaoVazia
        DescricaoJaExistente
        DescricaoCaracsInvalidos
        TipoVazio
        IPCaracsInvalidos
        ConfigCaracsInvalidos
        IPVazio
        IPJaExistente
        PortaComVazia
        VelocidadeVazia
        PortaLPTVazia
        CodigoDeveSerNumerico
        AcessoGrupoPessoasInvalido
        AcessoGrupoSegundosInvalido
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Stored in ignorar_registro and ignorar_cobranca_ref; Nenhum (0) is written as NULL and
    ''' LoadData maps NULL back to Nenhum, while Entrada (1) and Saida (2) are stored as their
    ''' integer values.
    ''' </summary>
    Public Enum TiposIgnorarRegistro As Byte
        Nenhum
        Entrada
        Saida
    End Enum

    ''' <summary>
    ''' Equipment types (the tipo column, see ListaEquipamentosDisponiveis) that the online code
    ''' names: the Henry clock read through its file, the Primme Acesso and the access-control
    ''' station (Galnelia biometria).
    ''' </summary>
    Public Enum Equipamento As Byte
        HenryClock = 13
        Galnelia_Primme = 17
        ControleAcesso = 19
    End Enum

    ''' <summary>
    ''' Written to integracao_config through CByte, so AcessoEPonto is stored as 0, Ponto as 1 and
    ''' Acesso as 2; a NULL column leaves the structure's field at whatever it held before LoadData.
    ''' </summary>
    Public Enum TipoIntegracaoEquip As Byte
        AcessoEPonto
        Ponto
        Acesso
    End Enum

    ''' <summary>
    ''' In-memory form of one equipamentos row; for most integer fields 0 means not set and is
    ''' written as NULL by the insert and update code, and LoadData leaves such a field untouched
    ''' when its column is NULL.
    ''' </summary>
    Public Structure stuEQUIPAMENTO
        Public ID As Integer
        Public Codigo As String
        Public Descricao As String
        Public Tipo As Byte
        Public Online As Boolean
        Public Velocidade As Integer
        Public PortaCOM As Short
        Public TipoComunicacao As TipoComunicacao
        Public IP As String
        Public TempoAcionamento As Integer
        Public Catraca As Boolean
        Public IgnorarRegistro As TiposIgnorarRegistro
        Public LadoAutomatico As Boolean
        Public ControlarGiro As Boolean
        Public SolicitarSenha As Boolean
        Public Config As String
        Public ControlarUrna As Boolean
        Public DesativarVisitantes As Boolean
        Public UsarDescriptografia As Boolean
        Public ControlarEstacionamento As Boolean
        Public ControlarClaviculario As Boolean
        Public VersaoEpron As Integer
        Public TempoMsg As Integer
        Public RevistaAcessos As Integer
        Public AmbienteID As Integer
        Public ControladorID As Integer
        Public ControlarRefeitorio As Boolean
        Public CameraID As Integer
        Public IntegracaoConfig As TipoIntegracaoEquip
        ''' <summary>
        ''' Filled only when reading; on write, the audit columns come from the session user and Now
        ''' rather than from this field.
        ''' </summary>
        Public ControleReg As ControleDeRegistro
        Public IgnorarCobranca As TiposIgnorarRegistro
        Public ProcessoLiberadoID As Integer
        Public ProcessoNegadoID As Integer
        Public ProcessoConectadoID As Integer
        Public ProcessoDesconectadoID As Integer
        Public AcessoAEmpresa As Boolean
        Public ConsultaSaldo As Boolean
        Public ControlarVisitas As Boolean
        Public CatracaSaidaID As Integer
        Public ComunicarServidor As Boolean
        ''' <summary>
        ''' Has no column of its own: on save it decides whether acesso_grupo_pessoas and
        ''' acesso_grupo_segundos get values or NULL, and on load it is set True exactly when
        ''' acesso_grupo_pessoas is not NULL.
        ''' </summary>
        Public AcessoSomenteEmGrupo As Boolean
        Public AcessoGrupoPessoas As Byte
        Public AcessoGrupoSegundos As Short
    End Structure

    Public Structure stuCONFIG
        Public MensagemPadrao As String
        Public SenhaTecnica As String
        Public ComunicacaoOnline As Boolean
        Public Teclado As Byte
        Public TipoLeitor2 As Byte
        Public Leitor2 As Byte
        Public Modo1N As Boolean
        Public Barras As Byte
        Public PadraoBarras As Byte
        Public Magnetico As Byte
        Public PadraoMagnetico As Byte
        Public Sensor1 As Byte
        Public Sensor2 As Byte
    End Structure

    ''' <summary>
    ''' Retorna se, em alguma das empresas, existe equipamento marcado para controlar acessos a empresa
    ''' </summary>
    Public Function TemEquipamentoControlaEmpresa() As Boolean

        ' BooleanSQL renders True in the literal form the connection expects, so the query returns
        ' any row flagged acesso_empresa; one such row is enough to return True.
        Dim xDB = modPUBLICO.Cria_Database(minhaSESSAO)
        Dim xDt = xDB.RetornaTabela("select id from equipamentos where acesso_empresa = " & xDB.BooleanSQL(True), 0)
        Return xDt.Rows.Count > 0

    End Function


    ''' <summary>
    ''' Funcao utilizada para inclusao de equipamentos
    ''' </summary>
    ''' <param name="DadosEquipamento">Dados que serao armazenados</param>
    Public Function IncluirEquipamento(ByVal DadosEquipamento As stuEQUIPAMENTO) As ResultadoGravacaoEquipamento

        ' Flow is restriction check, Checa_Dados, duplicate description and IP checks, then the
        ' column-by-column insert, a log entry and the result; any database exception is passed on
        ' to the caller.
        Try
            Dim Rest As New RestricoesCadastros(minhaSESSAO)
            Dim Resultado As ResultadoGravacaoEquipamento

            ' When VerificaRestricaoCadastro returns True for this user, screen and Incluir
            ' action, the method returns OK at once and nothing is validated or inserted.
            If (Rest.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Equipamentos, RestricoesCadastros.TiposAcao.Incluir)) Then
                Return ResultadoGravacaoEquipamento.OK
            End If

            Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

            ' Checa_Dados takes the structure ByRef, so the trimmed code and description and the
            ' port, speed and IP values it overwrites for the chosen communication type are the
            ' ones this method inserts.
            Resultado = Checa_Dados(DadosEquipamento, xDB)
            If Resultado <> ResultadoGravacaoEquipamento.OK Then
                Return Resultado
            End If

            ' A matching description only sets Resultado; the IP check below still runs and can
            ' overwrite it, so with both a duplicate description and a duplicate IP the caller
            ' receives IPJaExistente.
            xDB.PreparaSelectComando("SELECT ID FROM equipamentos WHERE descricao = @descricao")
            xDB.Insere_Parametro("@descricao", DadosEquipamento.Descricao, TiposCampos.Texto)
            If xDB.RetornaSelectComando.Rows.Count > 0 Then
                Resultado = ResultadoGravacaoEquipamento.DescricaoJaExistente
            End If

            ' A null, empty or all-blank IP skips the uniqueness check, so any number of
            ' equipments may share a blank IP.
            If Not (String.IsNullOrEmpty(DadosEquipamento.IP) OrElse DadosEquipamento.IP.Trim.Equals("")) Then
                xDB.PreparaSelectComando("select id from equipamentos where ip = @ip")
                xDB.Insere_Parametro("@ip", DadosEquipamento.IP, TiposCampos.Texto)
                If xDB.RetornaSelectComando.Rows.Count > 0 Then
                    Resultado = ResultadoGravacaoEquipamento.IPJaExistente
                End If
            End If

            ' The insert runs only when neither duplicate check changed Resultado from the OK left
            ' by Checa_Dados.
            If Resultado = ResultadoGravacaoEquipamento.OK Then

                xDB.Inicia_Insert("equipamentos")

                xDB.Insere_Campo("codigo", DadosEquipamento.Codigo, TiposCampos.Texto)
                xDB.Insere_Campo("descricao", DadosEquipamento.Descricao, TiposCampos.Texto)
                xDB.Insere_Campo("tipo", DadosEquipamento.Tipo, TiposCampos.Inteiro)
                xDB.Insere_Campo("on_line", DadosEquipamento.Online, TiposCampos.Logico)

                ' Same pattern for every optional integer below: exactly 0 becomes NULL and any
                ' other value, negative ones included, is written as given.
                If DadosEquipamento.Velocidade = 0 Then
                    xDB.Insere_Campo("velocidade", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("velocidade", DadosEquipamento.Velocidade, TiposCampos.Inteiro)
                End If

                ' For TCP/IP and USB, Checa_Dados sets PortaCOM to Short.MinValue, which is not 0,
                ' so -32768 is what reaches porta_com; the same holds for velocidade, which
                ' receives Integer.MinValue.
                If DadosEquipamento.PortaCOM = 0 Then
                    xDB.Insere_Campo("porta_com", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("porta_com", DadosEquipamento.PortaCOM, TiposCampos.Inteiro)
                End If

                xDB.Insere_Campo("tipo_com", DadosEquipamento.TipoComunicacao, TiposCampos.Inteiro)
                xDB.Insere_Campo("ip", DadosEquipamento.IP, TiposCampos.Texto)

                If DadosEquipamento.TempoAcionamento = 0 Then
                    xDB.Insere_Campo("tempo_acionamento", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("tempo_acionamento", DadosEquipamento.TempoAcionamento, TiposCampos.Inteiro)
                End If

                xDB.Insere_Campo("catraca", DadosEquipamento.Catraca, TiposCampos.Logico)

                ' Nenhum becomes NULL here; LoadData turns NULL back into Nenhum, so the round
                ' trip keeps the value.
                If DadosEquipamento.IgnorarRegistro = TiposIgnorarRegistro.Nenhum Then
                    xDB.Insere_Campo("ignorar_registro", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("ignorar_registro", DadosEquipamento.IgnorarRegistro, TiposCampos.Inteiro)
                End If

                xDB.Insere_Campo("lado_automatico", DadosEquipamento.LadoAutomatico, TiposCampos.Logico)
                xDB.Insere_Campo("controlar_giro", DadosEquipamento.ControlarGiro, TiposCampos.Logico)
                xDB.Insere_Campo("solicita_senha", DadosEquipamento.SolicitarSenha, TiposCampos.Logico)
                xDB.Insere_Campo("config", DadosEquipamento.Config, TiposCampos.Texto)
                xDB.Insere_Campo("controlar_urna", DadosEquipamento.ControlarUrna, TiposCampos.Logico)
                xDB.Insere_Campo("desativar_visitantes", DadosEquipamento.DesativarVisitantes, TiposCampos.Logico)
                xDB.Insere_Campo("usar_descripto", DadosEquipamento.UsarDescriptografia, TiposCampos.Logico)
                xDB.Insere_Campo("controlar_estacionamento", DadosEquipamento.ControlarEstacionamento, TiposCampos.Logico)
                xDB.Insere_Campo("controlar_claviculario", DadosEquipamento.ControlarClaviculario, TiposCampos.Logico)

                If DadosEquipamento.VersaoEpron = 0 Then
                    xDB.Insere_Campo("versao_epron", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("versao_epron", DadosEquipamento.VersaoEpron, TiposCampos.Inteiro)
                End If

                If DadosEquipamento.TempoMsg = 0 Then
                    xDB.Insere_Campo("tempo_msg", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("tempo_msg", DadosEquipamento.TempoMsg, TiposCampos.Inteiro)
                End If

                If DadosEquipamento.RevistaAcessos = 0 Then
                    xDB.Insere_Campo("revista_acessos", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("revista_acessos", DadosEquipamento.RevistaAcessos, TiposCampos.Inteiro)
                End If

                If DadosEquipamento.AmbienteID = 0 Then
                    xDB.Insere_Campo("ambiente_id", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("ambiente_id", DadosEquipamento.AmbienteID, TiposCampos.Inteiro)
                End If

                If DadosEquipamento.ControladorID = 0 Then
                    xDB.Insere_Campo("controlador_id", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("controlador_id", DadosEquipamento.ControladorID, TiposCampos.Inteiro)
                End If

                xDB.Insere_Campo("controlar_refeitorio", DadosEquipamento.ControlarRefeitorio, TiposCampos.Logico)
                ' The enum is narrowed to a byte before writing, so the column gets the ordinal 0,
                ' 1 or 2.
                xDB.Insere_Campo("integracao_config", CByte(DadosEquipamento.IntegracaoConfig), TiposCampos.Inteiro)

                ' Unlike the other optional IDs, the camera test is greater than zero, so both 0
                ' and negative values are stored as NULL.
                If DadosEquipamento.CameraID > 0 Then
                    xDB.Insere_Campo("camera_id", DadosEquipamento.CameraID, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("camera_id", DBNull.Value, TiposCampos.Inteiro)
                End If

                If DadosEquipamento.IgnorarCobranca = TiposIgnorarRegistro.Nenhum Then
                    xDB.Insere_Campo("ignorar_cobranca_ref", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("ignorar_cobranca_ref", DadosEquipamento.IgnorarCobranca, TiposCampos.Inteiro)
                End If

                If DadosEquipamento.ProcessoLiberadoID = 0 Then
                    xDB.Insere_Campo("processo_id_liberado", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("processo_id_liberado", DadosEquipamento.ProcessoLiberadoID, TiposCampos.Inteiro)
                End If

                If DadosEquipamento.ProcessoNegadoID = 0 Then
                    xDB.Insere_Campo("processo_id_negado", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("processo_id_negado", DadosEquipamento.ProcessoNegadoID, TiposCampos.Inteiro)
                End If

                If DadosEquipamento.ProcessoConectadoID = 0 Then
                    xDB.Insere_Campo("processo_id_conectado", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("processo_id_conectado", DadosEquipamento.ProcessoConectadoID, TiposCampos.Inteiro)
                End If

                If DadosEquipamento.ProcessoDesconectadoID = 0 Then
                    xDB.Insere_Campo("processo_id_desconectado", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("processo_id_desconectado", DadosEquipamento.ProcessoDesconectadoID, TiposCampos.Inteiro)
                End If

                xDB.Insere_Campo("acesso_empresa", DadosEquipamento.AcessoAEmpresa, TiposCampos.Logico)
                xDB.Insere_Campo("consulta_saldo", DadosEquipamento.ConsultaSaldo, TiposCampos.Logico)
                xDB.Insere_Campo("controlar_visitas", DadosEquipamento.ControlarVisitas, TiposCampos.Logico)

                If DadosEquipamento.CatracaSaidaID = 0 Then
                    xDB.Insere_Campo("catraca_saida_id", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("catraca_saida_id", DadosEquipamento.CatracaSaidaID, TiposCampos.Inteiro)
                End If

                xDB.Insere_Campo("comunicar_servidor", DadosEquipamento.ComunicarServidor, TiposCampos.Logico)

                ' The group-access columns are touched only for the main system and the online
                ' communication service; for other system types they are left out of the insert
                ' and keep whatever default the table gives them.
                If minhaSESSAO.TipoSistema = TiposSistema.SistemaPrincipal Or minhaSESSAO.TipoSistema = TiposSistema.ServicodeComunicacaoOnline Then
                    ' With AcessoSomenteEmGrupo set, Checa_Dados has already required both values
                    ' to be above zero; for example 3 people within 10 seconds is stored as 3 and
                    ' 10.
                    If DadosEquipamento.AcessoSomenteEmGrupo Then
                        xDB.Insere_Campo("acesso_grupo_pessoas", DadosEquipamento.AcessoGrupoPessoas, TiposCampos.Inteiro)
                        xDB.Insere_Campo("acesso_grupo_segundos", DadosEquipamento.AcessoGrupoSegundos, TiposCampos.Inteiro)
                    Else
                        xDB.Insere_Campo("acesso_grupo_pessoas", DBNull.Value, TiposCampos.Inteiro)
                        xDB.Insere_Campo("acesso_grupo_segundos", DBNull.Value, TiposCampos.Inteiro)
                    End If
                End If

                ' Creation audit uses the session user and the local clock at the moment the
                ' insert is built.
                xDB.Insere_Campo("criacao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                xDB.Insere_Campo("criacao_data", Now, TiposCampos.Data)

                xDB.Atualiza()

                Resultado = ResultadoGravacaoEquipamento.OK

                ' The new ID is looked up by description after the insert; the uniqueness check
                ' above is what makes that lookup return the row just created.
                modPUBLICO.GeraLog(minhaSESSAO, TiposLog.EquipamentosInclusao, "ID " & RetornaID(DadosEquipamento.Descricao))

            End If

            Return Resultado

        Catch ex As Exception
            ' Throw without an argument rethrows the same exception with its original stack, so
            ' callers see the database error as raised.
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Funcao utilizada para alteracao do registro de equipamentos
    ''' </summary>
    ''' <param name="DadosEquipamento">Dados que serao armazenados</param>
    ''' <remarks>Verifica dados, se registro a alterar existe e se descricao alterada
    ''' nao pertenca a um registro ja existente</remarks>
    Public Function AlterarEquipamento(ByVal EquipamentoID As Integer, ByVal DadosEquipamento As stuEQUIPAMENTO) As ResultadoGravacaoEquipamento

        ' Same sequence as the insert, plus an existence check on the ID and duplicate checks that
        ' exclude the row being edited; the update clears config when the equipment type changes.
        Try
            Dim Rest As New RestricoesCadastros(minhaSESSAO)
            Dim Resultado As ResultadoGravacaoEquipamento

            ' A True from VerificaRestricaoCadastro for the Alterar action makes the method return
            ' OK without touching the row.
            If (Rest.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Equipamentos, RestricoesCadastros.TiposAcao.Alterar)) Then
                Return ResultadoGravacaoEquipamento.OK
            End If

            ' Starts zeroed; LocalizarEquipamento fills it with the stored row so the current type
            ' can be compared with the new one.
            Dim Equipamento As New stuEQUIPAMENTO
            Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

            Resultado = Checa_Dados(DadosEquipamento, xDB)
            If Resultado <> ResultadoGravacaoEquipamento.OK Then
                Return Resultado
            End If

            ' EquipamentoID is an Integer, so concatenating it into the SQL text can only add
            ' digits and a sign.
            If Not xDB.TemRegistros("SELECT ID FROM equipamentos WHERE ID = " & EquipamentoID) Then Resultado = ResultadoGravacaoEquipamento.RegistroNaoEncontrado

            If Resultado = ResultadoGravacaoEquipamento.OK Then
                ' Excluding the edited ID lets a record keep its own description; for example
                ' renaming equipment 5 to a description already held by 8 yields
                ' DescricaoJaExistente.
                xDB.PreparaSelectComando("SELECT ID FROM equipamentos WHERE ID <> @id AND descricao = @descricao")
                xDB.Insere_Parametro("@id", EquipamentoID, TiposCampos.Inteiro)
                xDB.Insere_Parametro("@descricao", DadosEquipamento.Descricao, TiposCampos.Texto)
                If xDB.RetornaSelectComando.Rows.Count > 0 Then
                    Resultado = ResultadoGravacaoEquipamento.DescricaoJaExistente
                End If
            End If

            If Resultado = ResultadoGravacaoEquipamento.OK Then
                ' This check runs only if the description check passed, so on update a duplicate
                ' description wins over a duplicate IP, the reverse of the insert path.
                If Not (String.IsNullOrEmpty(DadosEquipamento.IP) OrElse DadosEquipamento.IP.Trim.Equals("")) Then
                    xDB.PreparaSelectComando("select id from equipamentos where ip = @ip and id <> @id")
                    xDB.Insere_Parametro("@ip", DadosEquipamento.IP, TiposCampos.Texto)
                    xDB.Insere_Parametro("@id", EquipamentoID, TiposCampos.Inteiro)
                    If xDB.RetornaSelectComando.Rows.Count > 0 Then
                        Resultado = ResultadoGravacaoEquipamento.IPJaExistente
                    End If
                End If
            End If

            If Resultado = ResultadoGravacaoEquipamento.OK Then

                ' Every column below is written, so a field left at its default in
                ' DadosEquipamento overwrites the stored value rather than keeping it.
                xDB.Inicia_Update("equipamentos")

                xDB.Insere_Campo("codigo", DadosEquipamento.Codigo, TiposCampos.Texto)
                xDB.Insere_Campo("descricao", DadosEquipamento.Descricao, TiposCampos.Texto)
                xDB.Insere_Campo("tipo", DadosEquipamento.Tipo, TiposCampos.Inteiro)
                xDB.Insere_Campo("on_line", DadosEquipamento.Online, TiposCampos.Logico)

                If DadosEquipamento.Velocidade = 0 Then
                    xDB.Insere_Campo("velocidade", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("velocidade", DadosEquipamento.Velocidade, TiposCampos.Inteiro)
                End If

                If DadosEquipamento.PortaCOM = 0 Then
                    xDB.Insere_Campo("porta_com", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("porta_com", DadosEquipamento.PortaCOM, TiposCampos.Inteiro)
                End If

                xDB.Insere_Campo("tipo_com", DadosEquipamento.TipoComunicacao, TiposCampos.Inteiro)
                xDB.Insere_Campo("ip", DadosEquipamento.IP, TiposCampos.Texto)

                If DadosEquipamento.TempoAcionamento = 0 Then
                    xDB.Insere_Campo("tempo_acionamento", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("tempo_acionamento", DadosEquipamento.TempoAcionamento, TiposCampos.Inteiro)
                End If

                xDB.Insere_Campo("catraca", DadosEquipamento.Catraca, TiposCampos.Logico)

                If DadosEquipamento.IgnorarRegistro = TiposIgnorarRegistro.Nenhum Then
                    xDB.Insere_Campo("ignorar_registro", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("ignorar_registro", DadosEquipamento.IgnorarRegistro, TiposCampos.Inteiro)
                End If

                xDB.Insere_Campo("lado_automatico", DadosEquipamento.LadoAutomatico, TiposCampos.Logico)
                xDB.Insere_Campo("controlar_giro", DadosEquipamento.ControlarGiro, TiposCampos.Logico)
                xDB.Insere_Campo("solicita_senha", DadosEquipamento.SolicitarSenha, TiposCampos.Logico)

                ' Reads the current row with its own Cria_Database connection before the update
                ' runs, so Equipamento.Tipo is the type stored before this edit.
                LocalizarEquipamento(EquipamentoID, Equipamento)

                ' A changed type clears config, since a configuration string kept for one type is
                ' not carried over to another; with the same type the passed Config is written.
                If Equipamento.Tipo <> DadosEquipamento.Tipo Then
                    xDB.Insere_Campo("config", Nothing, TiposCampos.Texto)
                Else
                    xDB.Insere_Campo("config", DadosEquipamento.Config, TiposCampos.Texto)
                End If

                xDB.Insere_Campo("controlar_urna", DadosEquipamento.ControlarUrna, TiposCampos.Logico)
                xDB.Insere_Campo("desativar_visitantes", DadosEquipamento.DesativarVisitantes, TiposCampos.Logico)
                xDB.Insere_Campo("usar_descripto", DadosEquipamento.UsarDescriptografia, TiposCampos.Logico)
                xDB.Insere_Campo("controlar_estacionamento", DadosEquipamento.ControlarEstacionamento, TiposCampos.Logico)
                xDB.Insere_Campo("controlar_claviculario", DadosEquipamento.ControlarClaviculario, TiposCampos.Logico)

                If DadosEquipamento.VersaoEpron = 0 Then
                    xDB.Insere_Campo("versao_epron", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("versao_epron", DadosEquipamento.VersaoEpron, TiposCampos.Inteiro)
                End If

                If DadosEquipamento.TempoMsg = 0 Then
                    xDB.Insere_Campo("tempo_msg", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("tempo_msg", DadosEquipamento.TempoMsg, TiposCampos.Inteiro)
                End If

                If DadosEquipamento.RevistaAcessos = 0 Then
                    xDB.Insere_Campo("revista_acessos", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("revista_acessos", DadosEquipamento.RevistaAcessos, TiposCampos.Inteiro)
                End If

                If DadosEquipamento.AmbienteID = 0 Then
                    xDB.Insere_Campo("ambiente_id", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("ambiente_id", DadosEquipamento.AmbienteID, TiposCampos.Inteiro)
                End If

                If DadosEquipamento.ControladorID = 0 Then
                    xDB.Insere_Campo("controlador_id", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("controlador_id", DadosEquipamento.ControladorID, TiposCampos.Inteiro)
                End If

                xDB.Insere_Campo("controlar_refeitorio", DadosEquipamento.ControlarRefeitorio, TiposCampos.Logico)
                xDB.Insere_Campo("integracao_config", CByte(DadosEquipamento.IntegracaoConfig), TiposCampos.Inteiro)

                If DadosEquipamento.CameraID > 0 Then
                    xDB.Insere_Campo("camera_id", DadosEquipamento.CameraID, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("camera_id", DBNull.Value, TiposCampos.Inteiro)
                End If

                If DadosEquipamento.IgnorarCobranca = TiposIgnorarRegistro.Nenhum Then
                    xDB.Insere_Campo("ignorar_cobranca_ref", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("ignorar_cobranca_ref", DadosEquipamento.IgnorarCobranca, TiposCampos.Inteiro)
                End If

                If DadosEquipamento.ProcessoLiberadoID = 0 Then
                    xDB.Insere_Campo("processo_id_liberado", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("processo_id_liberado", DadosEquipamento.ProcessoLiberadoID, TiposCampos.Inteiro)
                End If

                If DadosEquipamento.ProcessoNegadoID = 0 Then
                    xDB.Insere_Campo("processo_id_negado", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("processo_id_negado", DadosEquipamento.ProcessoNegadoID, TiposCampos.Inteiro)
                End If

                If DadosEquipamento.ProcessoConectadoID = 0 Then
                    xDB.Insere_Campo("processo_id_conectado", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("processo_id_conectado", DadosEquipamento.ProcessoConectadoID, TiposCampos.Inteiro)
                End If

                If DadosEquipamento.ProcessoDesconectadoID = 0 Then
                    xDB.Insere_Campo("processo_id_desconectado", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("processo_id_desconectado", DadosEquipamento.ProcessoDesconectadoID, TiposCampos.Inteiro)
                End If

                xDB.Insere_Campo("acesso_empresa", DadosEquipamento.AcessoAEmpresa, TiposCampos.Logico)
                xDB.Insere_Campo("consulta_saldo", DadosEquipamento.ConsultaSaldo, TiposCampos.Logico)
                xDB.Insere_Campo("controlar_visitas", DadosEquipamento.ControlarVisitas, TiposCampos.Logico)

                If DadosEquipamento.CatracaSaidaID = 0 Then
                    xDB.Insere_Campo("catraca_saida_id", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("catraca_saida_id", DadosEquipamento.CatracaSaidaID, TiposCampos.Inteiro)
                End If

                xDB.Insere_Campo("comunicar_servidor", DadosEquipamento.ComunicarServidor, TiposCampos.Logico)

                If minhaSESSAO.TipoSistema = TiposSistema.SistemaPrincipal Or minhaSESSAO.TipoSistema = TiposSistema.ServicodeComunicacaoOnline Then
                    If DadosEquipamento.AcessoSomenteEmGrupo Then
                        xDB.Insere_Campo("acesso_grupo_pessoas", DadosEquipamento.AcessoGrupoPessoas, TiposCampos.Inteiro)
                        xDB.Insere_Campo("acesso_grupo_segundos", DadosEquipamento.AcessoGrupoSegundos, TiposCampos.Inteiro)
                    Else
                        xDB.Insere_Campo("acesso_grupo_pessoas", DBNull.Value, TiposCampos.Inteiro)
                        xDB.Insere_Campo("acesso_grupo_segundos", DBNull.Value, TiposCampos.Inteiro)
                    End If
                End If

                xDB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                xDB.Insere_Campo("alteracao_data", Now, TiposCampos.Data)

                ' The row is selected only by ID; the existence check above has already returned
                ' RegistroNaoEncontrado when that ID was absent.
                xDB.Insere_Where("id", EquipamentoID, TiposCampos.Inteiro)

                xDB.Atualiza()

                ' The log entry uses the ID passed in, which is the row just written.
                modPUBLICO.GeraLog(minhaSESSAO, TiposLog.EquipamentosAlteracao, "ID " & EquipamentoID)

                Resultado = ResultadoGravacaoEquipamento.OK

            End If

            Return Resultado

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Exclui o equipamento
    ''' </summary>
    ''' <param name="EquipamentoID">Codigo do registro a excluir</param>
    ''' <remarks>Verifica se registro existe</remarks>
    Public Function ExcluirEquipamento(ByVal EquipamentoID As Integer) As ResultadoExclusaoEquipamento

        ' Checks run in a fixed order and the first dependency found is returned; only when none
        ' exists are the child rows and then the equipment row deleted.
        Try
            Dim Rest As New RestricoesCadastros(minhaSESSAO)

            ' When VerificaRestricaoCadastro returns True for the Excluir action, the method
            ' returns OK without checking or deleting anything.
            If (Rest.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Equipamentos, RestricoesCadastros.TiposAcao.Excluir)) Then
                Return ResultadoExclusaoEquipamento.OK
            End If

            Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            ' A session without a user ID (0) stops the delete before any query runs.
            If minhaSESSAO.DadosUsuario.ID = 0 Then
                Return ResultadoExclusaoEquipamento.UsuarioNaoEncontrado
            End If

            ' Any access event recorded for this equipment blocks the delete; those rows are kept,
            ' not removed.
            If xDB.TemRegistros("select id from eventos_acessos where equipamento_id = " & EquipamentoID) Then
                Return ResultadoExclusaoEquipamento.RegistrosEmAcessos
            End If

            ' This test matches the ID against the consistencia_id column of
            ' equipamentos_consistencia, not against equipamento_id.
            If xDB.TemRegistros("select consistencia_id from equipamentos_consistencia where consistencia_id = " & EquipamentoID) Then
                Return ResultadoExclusaoEquipamento.RegistrosEmEquipamentosConsistencia
            End If

            ' Blocks the delete while another equipment names this one as its controller in
            ' controlador_id.
            If xDB.TemRegistros("select controlador_id from equipamentos where controlador_id = " & EquipamentoID) Then
                Return ResultadoExclusaoEquipamento.RegistrosEmControladorID
            End If

            If xDB.TemRegistros("select equipamento_id from niveis_itens where equipamento_id = " & EquipamentoID) Then
                Return ResultadoExclusaoEquipamento.RegistrosEmNiveis
            End If

            If xDB.TemRegistros("select equipamento_id from usuarios_restricoes_equips where equipamento_id = " & EquipamentoID) Then
                Return ResultadoExclusaoEquipamento.RegistrosEmRestricoesUsuarios
            End If

            ' Time-between-access rows exist only for these system types; rows where this
            ' equipment is the related one block the delete, while rows it owns are removed.
            If minhaSESSAO.TipoSistema = TiposSistema.SistemaPrincipal Or minhaSESSAO.TipoSistema = TiposSistema.ServicodeComunicacaoOnline Then
                If xDB.TemRegistros("select equip_relacionado_id from tempo_entre_acessos where equip_relacionado_id = " & EquipamentoID.ToString) Then
                    Return ResultadoExclusaoEquipamento.RegistrosEmTempoEntreAcessos
                End If

                ' Deletes the rows keyed by equipamento_id, the ones this equipment owns, once no
                ' other equipment relates to it.
                xDB.Inicia_Delete("tempo_entre_acessos")
                xDB.Insere_Where("equipamento_id", EquipamentoID, TiposCampos.Inteiro)
                xDB.Atualiza()
            End If

            ' Pending digital-print sends for this equipment are removed before the parent row so
            ' that no send row refers to a deleted equipment.
            xDB.Inicia_Delete("pessoas_digitais_envios")
            xDB.Insere_Where("equipamento_id", EquipamentoID, TiposCampos.Inteiro)
            xDB.Atualiza()

            xDB.Inicia_Delete("equipamentos")
            xDB.Insere_Where("id", EquipamentoID, TiposCampos.Inteiro)
            ' Atualiza returns the affected row count; 0 means the ID did not exist, although the
            ' child deletes above have already run by then.
            Dim Reg As Integer = xDB.Atualiza()

            If Reg = 0 Then
                Return ResultadoExclusaoEquipamento.RegistroNaoEncontrado
            End If

            modPUBLICO.GeraLog(minhaSESSAO, TiposLog.EquipamentosExclusao, "ID " & EquipamentoID)

            Return ResultadoExclusaoEquipamento.OK

        Catch ex As Exception
            Throw
        End Try

    End Function


    ''' <summary>
    ''' Carrega dados de um registro localizado
    ''' </summary>
    ''' <param name="Descricao">Descricao a localizar</param>
    ''' <param name="DadosEquipamento">Dados que serao carregados</param>
    Public Function LocalizarEquipamento(ByVal Descricao As String, ByRef DadosEquipamento As stuEQUIPAMENTO) As Boolean

        ' Looks a row up by its exact description with SELECT *, so every column LoadData reads is
        ' present whatever the system type.
        Try
            Dim xDT As DataTable
            Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

            ' A description that AntiSQLIn rejects returns False without a query, the same result
            ' as not found.
            If xDB.AntiSQLIn(Descricao) Then Return False

            xDB.PreparaSelectComando("SELECT * FROM equipamentos WHERE descricao = @descricao")
            xDB.Insere_Parametro("@descricao", Descricao, TiposCampos.Texto)
            xDT = xDB.RetornaSelectComando

            If xDT.Rows.Count <> 0 Then
                ' LoadData reads only the first row; since descriptions are kept unique on save, a
                ' match means a single row.
                LoadData(xDT, DadosEquipamento)
                LocalizarEquipamento = True
                xDT.Dispose()

            Else
                LocalizarEquipamento = False
            End If

        Catch ex As Exception
            Throw 'Repassa erro para tratamento no modulo de tela
        End Try

    End Function

    ''' <summary>
    ''' Carrega ID de um registro localizado
    ''' </summary>
    ''' <param name="Descricao">Descricao a localizar</param>
    Public Function RetornaID(ByVal Descricao As String) As Integer

        ' Returns the first matching ID, or 0 when the description is rejected by AntiSQLIn or not
        ' found; IncluirEquipamento uses it to log the new row's ID.
        Dim Retorno As Integer

        Try
            Dim xDT As DataTable
            Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

            Retorno = 0

            If xDB.AntiSQLIn(Descricao) Then Return 0

            xDB.PreparaSelectComando("SELECT ID FROM equipamentos WHERE descricao = @descricao")
            xDB.Insere_Parametro("@descricao", Descricao, TiposCampos.Texto)
            xDT = xDB.RetornaSelectComando

            If xDT.Rows.Count <> 0 Then
                Retorno = xDT.Rows(0).Item(0)
            End If

            xDT.Dispose()

            Return Retorno

        Catch ex As Exception
            Throw 'Repassa erro para tratamento no modulo de tela
        End Try

    End Function

    ''' <summary>
    ''' Returns an empty string when no row has this ID.
    ''' </summary>
    Public Function RetornaDescricao(ByVal EquipamentoID As Integer) As String

        Try


            Dim Retorno As String = ""

            Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            ' The integer ID is concatenated into the SQL text; row 0, column 0 holds the
            ' description.
            Dim xDT = xDB.RetornaTabela("SELECT Descricao FROM equipamentos WHERE id = " & EquipamentoID)
            If xDT.Rows.Count <> 0 Then
                Retorno = xDT.Rows(0).Item(0)
            End If

            xDT.Dispose()

            Return Retorno

        Catch ex As Exception
            Throw
        End Try

    End Function


    ''' <summary>
    ''' Carrega dados de um registro localizado
    ''' </summary>
    ''' <param name="EquipamentoID">ID do equipamento a localizar</param>
    ''' <param name="DadosEquipamento">Dados que serao carregados</param>
    Public Function LocalizarEquipamento(ByVal EquipamentoID As Integer, ByRef DadosEquipamento As stuEQUIPAMENTO) As Boolean

        ' Unlike the description overload, this query lists its columns, so every column LoadData
        ' reads must appear here or LoadData fails on the missing column.
        Try

            Dim xDT As DataTable
            Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            Dim sql As New StringBuilder

            With sql

                .Append("select id, codigo, descricao, tipo, on_line, velocidade, porta_com, tipo_com, ip, tempo_acionamento ")
                .Append(", catraca, ignorar_registro, lado_automatico, controlar_giro, solicita_senha, config, controlar_urna ")
                .Append(", desativar_visitantes, usar_descripto, controlar_estacionamento, controlar_claviculario, versao_epron ")
                .Append(", tempo_msg, revista_acessos, ambiente_id, controlador_id, controlar_refeitorio, integracao_config ")
                .Append(", criacao_usu_id, criacao_data, alteracao_usu_id, alteracao_data, DVR_n_camera, ignorar_cobranca_ref ")
                .Append(", processo_id_liberado, processo_id_negado, processo_id_conectado, processo_id_desconectado, acesso_empresa ")
                .Append(", camera_id, comunicando, consulta_saldo, controlar_visitas, catraca_saida_id, comunicar_servidor ")

                ' Must stay in step with the same TipoSistema test in LoadData: LoadData reads
                ' acesso_grupo_pessoas and acesso_grupo_segundos under exactly this condition.
                If minhaSESSAO.TipoSistema = TiposSistema.SistemaPrincipal Or minhaSESSAO.TipoSistema = TiposSistema.ServicodeComunicacaoOnline Then
                    .Append(", acesso_grupo_pessoas, acesso_grupo_segundos ")
                End If

                ' The statement is parameterised on @id, which Insere_Parametro fills just below.
                .Append(" FROM equipamentos WHERE id = @id")

            End With

            xDB.PreparaSelectComando(sql.ToString)
            xDB.Insere_Parametro("@id", EquipamentoID, TiposCampos.Inteiro)
            xDT = xDB.RetornaSelectComando

            If xDT.Rows.Count <> 0 Then
                ' DadosEquipamento is ByRef, so fields whose columns are NULL keep the values the
                ' caller passed in; AlterarEquipamento passes a freshly created structure, so
                ' those remain zero or empty.
                LoadData(xDT, DadosEquipamento)
                LocalizarEquipamento = True
                xDT.Dispose()
            Else
                LocalizarEquipamento = False
            End If
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Retorna configuracao de equipamento online
    ''' </summary>
    ''' <param name="EquipamentoID">Ponto de acesso</param>
    Public Function RetornaConfig(ByVal EquipamentoID As Integer) As String

        ' Both a missing row and a NULL config give an empty string, so callers cannot tell the
        ' two apart from the result.
        Try

            Dim Retorno As String = ""

            Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
            Dim xDT = xDB.RetornaTabela("SELECT config FROM equipamentos WHERE id = " & EquipamentoID)
            If xDT.Rows.Count <> 0 Then
                If Not IsDBNull(xDT.Rows(0).Item(0)) Then
                    Retorno = xDT.Rows(0).Item(0)
                End If
            End If

            xDT.Dispose()

            Return Retorno

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Writes only config and the alteration audit columns; the return is False only when AntiSQLIn
    ''' rejects the text, and True otherwise even if no row has that ID.
    ''' </summary>
    Public Function SalvaConfig(ByVal EquipamentoID As Integer, ByVal Config As String) As Boolean

        Try

            Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

            ' The check runs before the update is started, so a rejected config changes nothing
            ' and writes no log.
            If xDB.AntiSQLIn(Config) Then Return False

            xDB.Inicia_Update("equipamentos")

            xDB.Insere_Campo("Config", Config, TiposCampos.Texto)
            xDB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
            xDB.Insere_Campo("alteracao_data", Now, TiposCampos.Data)
            xDB.Insere_Where("id", EquipamentoID, TiposCampos.Inteiro)

            xDB.Atualiza()

            ' Logged under the same log type as a full edit through AlterarEquipamento.
            modPUBLICO.GeraLog(minhaSESSAO, TiposLog.EquipamentosAlteracao, "ID " & EquipamentoID)

            Return True

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Cria uma nova consistencia com base nos parametros passados
    ''' </summary>
    ''' <param name="EquipamentoID">Registro Pai</param>
    ''' <param name="ConsistenciaID">Dados do registro</param>
    Public Function IncluiConsistencia(ByVal EquipamentoID As Integer, ByVal ConsistenciaID As Integer) As Boolean

        ' Inserts one equipment–consistency pair with no duplicate check beforehand.
        Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
        Dim Reg As Integer

        xDB.Inicia_Insert("equipamentos_consistencia")
        xDB.Insere_Campo("equipamento_id", EquipamentoID, TiposCampos.Inteiro)
        xDB.Insere_Campo("consistencia_id", ConsistenciaID, TiposCampos.Inteiro)

        Reg = xDB.Atualiza()


        ' Returns True only when Atualiza reports zero affected rows and False when a row was
        ' written.
        If Reg = 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Apaga uma consistencia com base no parametro passado
    ''' </summary>
    ''' <param name="EquipamentoID">ID do equipamento pai</param>
    ''' <param name="ConsistenciaID">ID da Consistencia A Ser Apagado</param>
    Public Function ApagaConsistencia(ByVal EquipamentoID As Integer, ByVal ConsistenciaID As Integer) As Boolean

        ' Removes the single pair matching both IDs; the return follows the same rule as
        ' IncluiConsistencia, True only for zero affected rows.
        Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
        Dim Reg As Integer

        xDB.Inicia_Delete("equipamentos_consistencia")

        xDB.Insere_Where("equipamento_id", EquipamentoID, TiposCampos.Inteiro)
        xDB.Insere_Where("consistencia_id", ConsistenciaID, TiposCampos.Inteiro)

        Reg = xDB.Atualiza()

        If Reg = 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Deletes every consistency of the equipment; True when there was nothing to delete, False
    ''' when at least one row went.
    ''' </summary>
    Public Function ApagaConsistencia(ByVal EquipamentoID As Integer) As Boolean

        Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
        Dim Reg As Integer

        xDB.Inicia_Delete("equipamentos_consistencia")

        xDB.Insere_Where("equipamento_id", EquipamentoID, TiposCampos.Inteiro)

        Reg = xDB.Atualiza()

        If Reg = 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Recupera as consistencias com base no equipamento passado
    ''' </summary>
    ''' <param name="EquipamentoID">ID do equipamento pai</param>
    Public Function RetornaConsistencias(ByVal EquipamentoID As Integer) As String

        ' Builds a parenthesised, comma-separated list of consistency IDs, for example rows 3, 7
        ' and 9 give "(3, 7, 9)"; with no rows the result is an empty string, not "()".
        Dim Retorno As New StringBuilder
        Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)
        Dim xDT As DataTable
        Dim Reg As Integer

        xDB.PreparaSelectComando("SELECT consistencia_id FROM equipamentos_consistencia WHERE equipamento_id = @id")
        xDB.Insere_Parametro("@id", EquipamentoID, TiposCampos.Inteiro)
        xDT = xDB.RetornaSelectComando

        If xDT.Rows.Count <> 0 Then
            Retorno.Append("(")
            For Reg = 0 To xDT.Rows.Count - 1
                Retorno.Append(xDT.Rows(Reg).Item(0))
                ' The separator is skipped after the last row, so a single row gives "(3)".
                If Reg <> xDT.Rows.Count - 1 Then
                    Retorno.Append(", ")
                End If
            Next
            Retorno.Append(")")
        End If

        Return Retorno.ToString

    End Function

#Region " Tempo entre acessos "

    ''' <summary>
    ''' Adds one row saying how many seconds apply between this equipment and the related one; no
    ''' duplicate check is made.
    ''' </summary>
    Public Sub IncluirTempoEntreAcessos(ByVal EquipamentoID As Integer, EquipamentoRelacionadoID As Integer, Segundos As Integer)

        Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

        xDB.Inicia_Insert("tempo_entre_acessos")
        xDB.Insere_Campo("equipamento_id", EquipamentoID, TiposCampos.Inteiro)
        xDB.Insere_Campo("equip_relacionado_id", EquipamentoRelacionadoID, TiposCampos.Inteiro)
        xDB.Insere_Campo("tempo", Segundos, TiposCampos.Inteiro)
        xDB.Atualiza()

    End Sub

    ''' <summary>
    ''' Integer.MinValue fails the greater-than-zero test in the overload below, so every row for
    ''' this equipment is deleted whatever the related equipment.
    ''' </summary>
    Public Sub ApagarTempoEntreAcessos(ByVal EquipamentoID As Integer)
        ApagarTempoEntreAcessos(EquipamentoID, Integer.MinValue)
    End Sub

    Public Sub ApagarTempoEntreAcessos(ByVal EquipamentoID As Integer, EquipamentoRelacionadoID As Integer)

        Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

        xDB.Inicia_Delete("tempo_entre_acessos")
        xDB.Insere_Where("equipamento_id", EquipamentoID, TiposCampos.Inteiro)

        ' Only a positive related ID narrows the delete; 0 or a negative value deletes all rows
        ' owned by EquipamentoID.
        If EquipamentoRelacionadoID > 0 Then
            xDB.Insere_Where("equip_relacionado_id", EquipamentoRelacionadoID, TiposCampos.Inteiro)
        End If

        xDB.Atualiza()

    End Sub

    ''' <summary>
    ''' Lists the time rows of one equipment with a display label for the related one; the inner
    ''' join leaves out rows whose related equipment no longer exists.
    ''' </summary>
    Public Function RetornaTabelaTempoEntreAcesso(ByVal EquipamentoID As Integer) As DataTable

        Dim Cons As New Consultas(minhaSESSAO)
        Dim sql As New StringBuilder

        With sql
            ' The label joins code and description with " - ", for example codigo 12 and descricao
            ' Portaria give "12 - Portaria"; the + concatenation follows SQL Server string syntax.
            .Append("select tea.equip_relacionado_id, e.codigo + ' - ' + e.descricao as equip_relacionado, tea.tempo ")
            .Append("from tempo_entre_acessos tea ")
            .Append("inner join equipamentos e on tea.equip_relacionado_id = e.id ")
            .Append("where tea.equipamento_id = ")
            ' EquipamentoID is an Integer appended to the text rather than passed as a parameter.
            .Append(EquipamentoID)
            .Append(" order by e.codigo, e.descricao")
        End With

        Return Cons.RetornaTabela(sql.ToString)

    End Function

#End Region

    ''' <summary>
    ''' True only when the brand returned for the type is henry in any letter case, VersaoEpron is
    ''' exactly 7 and the communication type is USB; every other combination gives False.
    ''' </summary>
    Public Function RequerDesconectar(ByVal Tipo As Integer, ByVal VersaoEpron As Integer, ByVal TipoCom As Integer) As Boolean

        Dim Retorno As Boolean
        Dim LEqs As New ListaEquipamentosDisponiveis(minhaSESSAO, False)
        Dim Marca As String

        Retorno = False
        ' The brand comes from ListaEquipamentosDisponiveis keyed by the numeric type, so this
        ' method depends on that list's mapping.
        Marca = LEqs.RetornaMarca(Tipo)

        If Marca.Equals("henry", StringComparison.CurrentCultureIgnoreCase) Then
            ' For example a Henry type with VersaoEpron 7 over TcpIP returns False; only the USB
            ' case returns True.
            If VersaoEpron = 7 And TipoCom = TipoComunicacao.USB Then
                Retorno = True
            End If
        End If

        Return Retorno

    End Function

    ''' <summary>
    ''' Loads type, version and communication type for the ID and delegates to the overload above; a
    ''' missing row gives False.
    ''' </summary>
    Public Function RequerDesconectar(ByVal ID As Integer) As Boolean
        Dim xDT As DataTable
        Dim Retorno As Boolean
        Dim xDB As IDBConnection = modPUBLICO.Cria_Database(minhaSESSAO)

        Retorno = False

        xDT = xDB.RetornaTabela("SELECT tipo, versao_epron, tipo_com FROM equipamentos " & _
                                " WHERE id = " & ID)

        With xDT
            If .Rows.Count <> 0 Then
                ' A NULL versao_epron is passed as 0, which cannot equal 7, so such equipment
                ' never needs disconnecting.
                Retorno = RequerDesconectar(.Rows(0).Item(0), If(IsDBNull(.Rows(0).Item(1)), 0, CInt(.Rows(0).Item(1))), .Rows(0).Item(2))
            End If
        End With

        Return Retorno
    End Function

    ''' <summary>
    ''' Reads the catraca flag for one ID; a missing row gives False.
    ''' </summary>
    Public Function ECatraca(ByVal IDEquipamento As Integer) As Boolean
        Dim xDT As DataTable
        Dim xDB As IDBConnection
        Dim Retorno As Boolean = False

        xDB = modPUBLICO.Cria_Database(minhaSESSAO)

        xDT = xDB.RetornaTabela("SELECT catraca FROM equipamentos " & _
                                " WHERE id = " & IDEquipamento)

        With xDT
            If .Rows.Count <> 0 Then
                ' CBool turns the stored flag into a Boolean.
                Retorno = CBool(.Rows(0).Item(0))
            End If
        End With

        Return Retorno

    End Function

    ''' <summary>
    ''' Same query as the instance method, but it takes the session as an argument so callers can
    ''' use it without constructing Equipamentos.
    ''' </summary>
    Public Shared Function ECatraca(ByRef SessaoAtual As Sessao, ByVal IDEquipamento As Integer) As Boolean
        Dim xDT As DataTable
        Dim xDB As IDBConnection
        Dim Retorno As Boolean = False

        xDB = modPUBLICO.Cria_Database(SessaoAtual)

        xDT = xDB.RetornaTabela("SELECT catraca FROM equipamentos " & _
                                " WHERE id = " & IDEquipamento)

        With xDT
            If .Rows.Count <> 0 Then
                Retorno = CBool(.Rows(0).Item(0))
            End If
        End With

        Return Retorno

    End Function


    ''' <summary>
    ''' Uses the comunicando column as a timestamp claim: with Marcar True the row is stamped with
    ''' Now only when the previous stamp is more than two hours old or missing, and the result says
    ''' whether the stamp was taken; with Marcar False the stamp is cleared and True is returned.
    ''' </summary>
    Public Function MarcaComunicando(ByVal EquipamentoID As Integer, ByVal Marcar As Boolean) As Boolean

        ' Nothing for a Date is Date.MinValue, so a missing row or NULL column gives a difference
        ' of many centuries and the stamp is taken.
        Dim UltimaComunicacao As Date = Nothing
        Dim xDB As IDBConnection

        xDB = modPUBLICO.Cria_Database(minhaSESSAO)

        If Marcar Then

            Dim dt As DataTable = xDB.RetornaTabela("SELECT comunicando FROM equipamentos WHERE id = " & EquipamentoID)

            With dt

                If .Rows.Count <> 0 AndAlso Not IsDBNull(.Rows(0).Item(0)) Then
                    UltimaComunicacao = .Rows(0).Item(0)
                End If

                .Dispose()

            End With

            ' For example a stamp set 1 hour ago gives 1 hour, so False is returned and nothing is
            ' written; a stamp 3 hours old is replaced with Now and True is returned.
            Dim diff As TimeSpan = Now.Subtract(UltimaComunicacao)

            If diff.TotalHours > 2 Then
                MarcaComunicando = True

                xDB.Inicia_Update("equipamentos")
                xDB.Insere_Campo("comunicando", Now, TiposCampos.Data)

                ' With EquipamentoID 0 or less no WHERE is added, so the update stamps every
                ' equipment row.
                If EquipamentoID > 0 Then
                    xDB.Insere_Where("id", EquipamentoID, TiposCampos.Inteiro)
                End If

                xDB.Atualiza()
            Else
                MarcaComunicando = False
            End If
        Else

            ' Clearing follows the same rule: an ID of 0 or less clears comunicando on all rows.
            xDB.Inicia_Update("equipamentos")
            xDB.Insere_Campo("comunicando", DBNull.Value, TiposCampos.Data)

            If EquipamentoID > 0 Then
                xDB.Insere_Where("id", EquipamentoID, TiposCampos.Inteiro)
            End If

            xDB.Atualiza()

            MarcaComunicando = True

        End If

    End Function

    ''' <summary>
    ''' Assigns a station name to one equipment so that no other equipment keeps that same name;
    ''' returns whether the target row was updated.
    ''' </summary>
    Public Function AlteraEstacao(ByVal xID As Integer, ByVal Estacao As String) As Boolean

        Dim xDB As IDBConnection
        Dim Alt As Integer

        xDB = modPUBLICO.Cria_Database(minhaSESSAO)

        ' First step frees the name: any row currently holding Estacao has its estacao set to
        ' NULL.
        xDB.Inicia_Update("equipamentos")
        xDB.Insere_Campo("estacao", Nothing, TiposCampos.Texto)
        xDB.Insere_Where("estacao", Estacao, TiposCampos.Texto)
        xDB.Atualiza()

        ' Second step stores the name on xID; if xID does not exist the first step has still
        ' cleared the name elsewhere and the method returns False.
        xDB.Inicia_Update("equipamentos")
        xDB.Insere_Campo("estacao", Estacao, TiposCampos.Texto)
        xDB.Insere_Where("id", xID, TiposCampos.Inteiro)
        Alt = xDB.Atualiza

        Return Alt > 0

    End Function

#Region " Metodos AuxiliaresRotinas de Gravacao "

    ''' <summary>
    ''' Copies row 0 of the table into Data; columns read without an IsDBNull test (descricao, tipo,
    ''' on_line, catraca and the other flags) must not be NULL, while nullable ones leave the field
    ''' as it was or set an empty string or Nenhum.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuEQUIPAMENTO)
        With xDT
            ' Column names are looked up by name, so both LocalizarEquipamento queries must return
            ' every column read here.
            Data.ID = .Rows(0).Item("id")

            If IsDBNull(.Rows(0).Item("codigo")) Then
                Data.Codigo = ""
            Else
                Data.Codigo = .Rows(0).Item("codigo")
            End If

            Data.Descricao = .Rows(0).Item("descricao")
            Data.Tipo = .Rows(0).Item("tipo")
            Data.Online = .Rows(0).Item("on_line")

            ' No else branch: a NULL velocidade keeps the caller's value in Data.Velocidade rather
            ' than setting 0.
            If Not IsDBNull(.Rows(0).Item("velocidade")) Then
                Data.Velocidade = .Rows(0).Item("velocidade")
            End If

            If Not IsDBNull(.Rows(0).Item("porta_com")) Then
                Data.PortaCOM = .Rows(0).Item("porta_com")
            End If

            Data.TipoComunicacao = .Rows(0).Item("tipo_com")

            If IsDBNull(.Rows(0).Item("ip")) Then
                Data.IP = ""
            Else
                Data.IP = .Rows(0).Item("ip")
            End If

            If Not IsDBNull(.Rows(0).Item("tempo_acionamento")) Then
                Data.TempoAcionamento = .Rows(0).Item("tempo_acionamento")
            End If

            Data.Catraca = .Rows(0).Item("catraca")

            ' NULL maps to Nenhum, mirroring the insert and update code that stores Nenhum as
            ' NULL.
            If IsDBNull(.Rows(0).Item("ignorar_registro")) Then
                Data.IgnorarRegistro = TiposIgnorarRegistro.Nenhum
            Else
                Data.IgnorarRegistro = .Rows(0).Item("ignorar_registro")
            End If

            Data.LadoAutomatico = .Rows(0).Item("lado_automatico")
            Data.ControlarGiro = .Rows(0).Item("controlar_giro")
            Data.SolicitarSenha = .Rows(0).Item("solicita_senha")

            If IsDBNull(.Rows(0).Item("config")) Then
                Data.Config = ""
            Else
                Data.Config = .Rows(0).Item("config")
            End If

            Data.ControlarUrna = .Rows(0).Item("controlar_urna")
            Data.DesativarVisitantes = .Rows(0).Item("desativar_visitantes")
            Data.UsarDescriptografia = .Rows(0).Item("usar_descripto")
            Data.ControlarEstacionamento = .Rows(0).Item("controlar_estacionamento")
            Data.ControlarClaviculario = .Rows(0).Item("controlar_claviculario")

            If Not IsDBNull(.Rows(0).Item("versao_epron")) Then
                Data.VersaoEpron = .Rows(0).Item("versao_epron")
            End If

            If Not IsDBNull(.Rows(0).Item("tempo_msg")) Then
                Data.TempoMsg = .Rows(0).Item("tempo_msg")
            End If

            If Not IsDBNull(.Rows(0).Item("revista_acessos")) Then
                Data.RevistaAcessos = .Rows(0).Item("revista_acessos")
            End If

            If Not IsDBNull(.Rows(0).Item("ambiente_id")) Then
                Data.AmbienteID = .Rows(0).Item("ambiente_id")
            End If

            If Not IsDBNull(.Rows(0).Item("controlador_id")) Then
                Data.ControladorID = .Rows(0).Item("controlador_id")
            End If

            Data.ControlarRefeitorio = .Rows(0).Item("controlar_refeitorio")

            If Not IsDBNull(.Rows(0).Item("integracao_config")) Then
                Data.IntegracaoConfig = .Rows(0).Item("integracao_config")
            End If

            If Not .Rows(0).Item("camera_id") Is DBNull.Value Then
                Data.CameraID = .Rows(0).Item("camera_id")
            End If

            If IsDBNull(.Rows(0).Item("ignorar_cobranca_ref")) Then
                Data.IgnorarCobranca = TiposIgnorarRegistro.Nenhum
            Else
                Data.IgnorarCobranca = .Rows(0).Item("ignorar_cobranca_ref")
            End If

            If Not IsDBNull(.Rows(0).Item("processo_id_liberado")) Then
                Data.ProcessoLiberadoID = .Rows(0).Item("processo_id_liberado")
            End If

            If Not IsDBNull(.Rows(0).Item("processo_id_negado")) Then
                Data.ProcessoNegadoID = .Rows(0).Item("processo_id_negado")
            End If

            If Not IsDBNull(.Rows(0).Item("processo_id_conectado")) Then
                Data.ProcessoConectadoID = .Rows(0).Item("processo_id_conectado")
            End If

            If Not IsDBNull(.Rows(0).Item("processo_id_desconectado")) Then
                Data.ProcessoDesconectadoID = .Rows(0).Item("processo_id_desconectado")
            End If

            Data.AcessoAEmpresa = .Rows(0).Item("acesso_empresa")
            Data.ConsultaSaldo = .Rows(0).Item("consulta_saldo")

            ' The four audit columns fill ControleReg only when present, so a never-edited row
            ' leaves the alteration fields at their defaults.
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

            Data.ControlarVisitas = .Rows(0).Item("controlar_visitas")

            If Not IsDBNull(.Rows(0).Item("catraca_saida_id")) Then
                Data.CatracaSaidaID = .Rows(0).Item("catraca_saida_id")
            End If

            Data.ComunicarServidor = .Rows(0).Item("comunicar_servidor")

            ' Same TipoSistema condition as the by-ID select; a non-NULL acesso_grupo_pessoas
            ' marks group access and then acesso_grupo_segundos is read without its own NULL test.
            If minhaSESSAO.TipoSistema = TiposSistema.SistemaPrincipal Or minhaSESSAO.TipoSistema = TiposSistema.ServicodeComunicacaoOnline Then
                If Not .Rows(0).Item("acesso_grupo_pessoas") Is DBNull.Value Then
                    Data.AcessoSomenteEmGrupo = True
                    Data.AcessoGrupoPessoas = .Rows(0).Item("acesso_grupo_pessoas")
                    Data.AcessoGrupoSegundos = .Rows(0).Item("acesso_grupo_segundos")
                Else
                    Data.AcessoSomenteEmGrupo = False
                End If
            End If


        End With

    End Sub

    ''' <summary>
    ''' Normalises DadosEquipamento in place, since it is ByRef, and returns the first rule it
    ''' breaks in a fixed order: description, code, type, IP and config characters, session user,
    ''' group values, per-communication-type fields and finally numeric code.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosEquipamento As stuEQUIPAMENTO, ByRef xDB As IDBConnection) As ResultadoGravacaoEquipamento

        ' The code is replaced by the TiraZerosEsquerda result only when that result is not empty,
        ' so a code it reduces to nothing keeps its original value.
        If Not String.IsNullOrEmpty(modPUBLICO.TiraZerosEsquerda(DadosEquipamento.Codigo)) Then
            DadosEquipamento.Codigo = modPUBLICO.TiraZerosEsquerda(DadosEquipamento.Codigo)
        End If

        ' Trimming happens before the empty checks, so a description of only spaces becomes empty
        ' and yields DescricaoVazia.
        If Not String.IsNullOrEmpty(DadosEquipamento.Codigo) Then DadosEquipamento.Codigo = DadosEquipamento.Codigo.Trim
        If Not String.IsNullOrEmpty(DadosEquipamento.Descricao) Then DadosEquipamento.Descricao = DadosEquipamento.Descricao.Trim

        ' Description is checked before code, so a record with both empty reports DescricaoVazia.
        If String.IsNullOrEmpty(DadosEquipamento.Descricao) Then Return ResultadoGravacaoEquipamento.DescricaoVazia
        If xDB.AntiSQLIn(DadosEquipamento.Descricao) Then Return ResultadoGravacaoEquipamento.DescricaoCaracsInvalidos
        If String.IsNullOrEmpty(DadosEquipamento.Codigo) Then Return ResultadoGravacaoEquipamento.CodigoVazio
        If xDB.AntiSQLIn(DadosEquipamento.Codigo) Then Return ResultadoGravacaoEquipamento.CodigoCaracsInvalidos
        If DadosEquipamento.Tipo < 0 Then Return ResultadoGravacaoEquipamento.TipoVazio
        If xDB.AntiSQLIn(DadosEquipamento.IP) Then Return ResultadoGravacaoEquipamento.IPCaracsInvalidos
        If xDB.AntiSQLIn(DadosEquipamento.Config) Then Return ResultadoGravacaoEquipamento.ConfigCaracsInvalidos
        ' A session with user ID 0 fails validation here, after the field checks, so field errors
        ' are reported first.
        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoEquipamento.UsuarioNaoEncontrado

        ' Group values are validated only for the same system types that write them; elsewhere a
        ' zero group size passes.
        If minhaSESSAO.TipoSistema = TiposSistema.SistemaPrincipal Or minhaSESSAO.TipoSistema = TiposSistema.ServicodeComunicacaoOnline Then
            If DadosEquipamento.AcessoSomenteEmGrupo Then
                If DadosEquipamento.AcessoGrupoPessoas <= 0 Then Return ResultadoGravacaoEquipamento.AcessoGrupoPessoasInvalido
                If DadosEquipamento.AcessoGrupoSegundos <= 0 Then Return ResultadoGravacaoEquipamento.AcessoGrupoSegundosInvalido
            End If
        End If

        ' Each communication type requires its own fields and overwrites the ones it does not use,
        ' and those overwritten values are what the caller then stores.
        Select Case DadosEquipamento.TipoComunicacao

            Case TipoComunicacao.TcpIP
                ' An IP is required for TcpIP except when Tipo is 5.
                If (String.IsNullOrEmpty(DadosEquipamento.IP) OrElse DadosEquipamento.IP.Trim.Equals("")) AndAlso DadosEquipamento.Tipo <> 5 Then Return ResultadoGravacaoEquipamento.IPVazio

                ' Port and speed are set to their type's minimum values, which the callers store
                ' as those numbers since only 0 maps to NULL.
                DadosEquipamento.PortaCOM = Short.MinValue
                DadosEquipamento.Velocidade = Integer.MinValue

            ' Serial needs both a port and a speed, and the IP is emptied.
            Case TipoComunicacao.Serial

                If DadosEquipamento.PortaCOM = 0 Then Return ResultadoGravacaoEquipamento.PortaComVazia
                If DadosEquipamento.Velocidade = 0 Then Return ResultadoGravacaoEquipamento.VelocidadeVazia
                DadosEquipamento.IP = ""

            ' Parallel needs only the port number, reported as PortaLPTVazia when 0, and the IP is
            ' emptied.
            Case TipoComunicacao.Paralela

                If DadosEquipamento.PortaCOM = 0 Then Return ResultadoGravacaoEquipamento.PortaLPTVazia

                DadosEquipamento.IP = ""

            ' Modem needs both an IP and a port; the speed is overwritten with Integer.MinValue.
            Case TipoComunicacao.Modem

                If String.IsNullOrEmpty(DadosEquipamento.IP) OrElse DadosEquipamento.IP.Trim.Equals("") Then Return ResultadoGravacaoEquipamento.IPVazio
                If DadosEquipamento.PortaCOM = 0 Then Return ResultadoGravacaoEquipamento.PortaComVazia

                DadosEquipamento.Velocidade = Integer.MinValue

            ' USB requires nothing and clears IP, port and speed.
            Case TipoComunicacao.USB

                DadosEquipamento.IP = ""
                DadosEquipamento.PortaCOM = Short.MinValue
                DadosEquipamento.Velocidade = Integer.MinValue

        End Select

        ' Whether letters are allowed in the code depends on the equipment type as answered by
        ' ListaEquipamentosDisponiveis; for other types a code such as "A12" fails IsNumeric and
        ' yields CodigoDeveSerNumerico.
        Dim ListaEqps As New ListaEquipamentosDisponiveis(minhaSESSAO, False)

        If Not ListaEqps.UsaCodigoEquipamentoComLetras(DadosEquipamento.Tipo) Then
            If Not IsNumeric(DadosEquipamento.Codigo) Then Return ResultadoGravacaoEquipamento.CodigoDeveSerNumerico
        End If

        Return ResultadoGravacaoEquipamento.OK

    End Function

#End Region
    ''' <summary>
    ''' Maps the stored equipment type number to a biometric scanner family; a missing row or an
    ''' unlisted type gives NaoInformado.
    ''' </summary>
    Public Function RetornaTipoBiometria(ByVal EquipamentoID As Integer) As ScannersDigitais.TiposBiometrias

        Dim xt As New Consultas(minhaSESSAO)
        Dim dt As DataTable = xt.RetornaTabela("select tipo from equipamentos where id = " & EquipamentoID)

        If dt.Rows.Count > 0 Then
            ' The value goes through ToString and is converted back to Integer by the assignment,
            ' so the tipo column must hold something numeric.
            Dim tipoEquip As Integer = dt.Rows(0).Item("tipo").ToString

            ' Each branch tests one type number, and two of them share Henry7x: for example tipo 4
            ' returns Henry7x and tipo 20 returns Anviz.
            If tipoEquip = 14 Then
                Return ScannersDigitais.TiposBiometrias.HandKey
            ElseIf tipoEquip = 3 Or tipoEquip = 4 Then
                Return ScannersDigitais.TiposBiometrias.Henry7x
            ElseIf tipoEquip = 5 Then
                Return ScannersDigitais.TiposBiometrias.Topdata
            ElseIf tipoEquip = 8 Then
                Return ScannersDigitais.TiposBiometrias.DigiconSagem
            ElseIf tipoEquip = 12 Then
                Return ScannersDigitais.TiposBiometrias.TecnibraIhm
            ElseIf tipoEquip = 11 Then
                Return ScannersDigitais.TiposBiometrias.TrixXTM
            ElseIf tipoEquip = 17 Then
                Return ScannersDigitais.TiposBiometrias.PrimmeArgos
            ElseIf tipoEquip = 20 Then
                Return ScannersDigitais.TiposBiometrias.Anviz
            Else
                Return ScannersDigitais.TiposBiometrias.NaoInformado
            End If
        Else
            Return ScannersDigitais.TiposBiometrias.NaoInformado
        End If
    End Function

End Class
