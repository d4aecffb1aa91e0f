Imports Galnelia.Comum
Imports Galnelia.DBA
Imports System.Text
Imports System.Security.Cryptography

Public Class ImportarBancos
    Dim minhaSESSAO As Sessao
    Dim mBancoExterno As TiposBancoDeDados
    Dim mUsuario As String
    Dim mSenha As String
    Dim mNomeBanco As String
    Dim mServidor As String
    Dim mCancelar As Boolean
    Dim mCaminhoFotos As String
    Dim mImportarAcessos As Boolean
    Dim mPassoImportacaoAcesso As PassosImportacaoAcessos1x
    Dim mPassoImportacaoDotNet As PassosImportacaoDotNet
    Dim mLinhaImportacao As Integer
    Const minhaChave As String = "SecAcesso"

    Enum PassosImportacaoAcessos1x
        Usuarios = 0
        Ambientes
        Equipamentos
        Consistencias
        Empresas
        Classificacoes
        Horarios
        Niveis
        EstadosCivis
        Pessoas
        Estruturas
        Digitais
        Acessos
        Servicos
        PessoasServicos
        ContasReceber
        Credores
        ContasPagar
        Feriados
        Avisos
    End Enum

    Enum PassosImportacaoDotNet
        Ambientes = 0
        ModelosEquipamentos
        Equipamentos
        Empresas
        Feriados
        Classificacoes
        Bancos
        ContasCorrentes
        Cheques
        Usuarios
        PlantasBaixas
        NumerosEspeciais
        LayoutAcessoPessoal
        Processos
        EventosRegistros
        AgendamentoComunicacao
        Cameras
        EventosImagens
        Horarios
        NiveisAcesso
        EstadosCivis
        FiltrosPessoas
        TiposFotos
        Pessoas
        ArquivosFotos
        Digitais
        Veiculos
        PerguntasAdicionais
        LiberacoesExtras
        BloqueiosExtras
        HistoricoNumeros
        FuncoesEquipamentos
        Acessos

        Anamnese
        QuestoesAnamnese
        AlternativasAnamnese
        RespostasAnamnese

        TiposServicos
        Servicos
        PessoasServicos

        Boletos
        LayoutsBoletos
        HistoricoBoletos
        FichaInscricao
        TiposProdutos
        Produtos

        Estoque

        ContasReceber
        ContasPagar

        Turmas
        TurmasPessoas

        Agenda

        AgendamentoDeTarefas

        Exercicios
        FichasTreino

        Avaliacao
        AvaliacaoQuestoes
        AvaliacaoRespostas
    End Enum

    Event Progresso(ByVal Mensagem As String, ByVal Passo As Integer, ByVal Total As Integer)

    Public Property PassoInicialImportacaoAcessos1x() As PassosImportacaoAcessos1x
        Get
            Return mPassoImportacaoAcesso
        End Get
        Set(ByVal value As PassosImportacaoAcessos1x)
            mPassoImportacaoAcesso = value
        End Set
    End Property

    Public Property PassoInicialImportacaoDotNet() As PassosImportacaoDotNet
        Get
            Return mPassoImportacaoDotNet
        End Get
        Set(ByVal value As PassosImportacaoDotNet)
            mPassoImportacaoDotNet = value
        End Set
    End Property

    Public Property LinhaImportacao() As Integer
        Get
            Return mLinhaImportacao
        End Get
        Set(value As Integer)
            mLinhaImportacao = value
        End Set
    End Property

    Public Property Servidor() As String
        Get
            Return mServidor
        End Get
        Set(ByVal value As String)
            mServidor = value
        End Set
    End Property

    Public Property CaminhoFotos() As String
        Get
            Return mCaminhoFotos
        End Get
        Set(ByVal value As String)
            mCaminhoFotos = value

            If Not String.IsNullOrEmpty(mCaminhoFotos) AndAlso Not mCaminhoFotos.EndsWith("\") Then
                mCaminhoFotos &= "\"
            End If
        End Set
    End Property

    Public Property BancoExterno() As TiposBancoDeDados
        Get
            Return mBancoExterno
        End Get
        Set(ByVal value As TiposBancoDeDados)
            mBancoExterno = value
        End Set
    End Property

    Public Property Usuario() As String
        Get
            Return mUsuario
        End Get
        Set(ByVal value As String)
            mUsuario = value
        End Set
    End Property

    Public Property Senha() As String
        Get
            Return mSenha
        End Get
        Set(ByVal value As String)
            mSenha = value
        End Set
    End Property

    Public Property NomeBanco() As String
        Get
            Return mNomeBanco
        End Get
        Set(ByVal value As String)
            mNomeBanco = value
        End Set
    End Property

    Public Property ImportarAcessos() As Boolean
        Get
            Return mImportarAcessos
        End Get
        Set(value As Boolean)
            mImportarAcessos = value
        End Set
    End Property

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    Public Function ImportarPontoGalnelia4() As String
        Dim xDATA_EXTERNO As DataTable
        Dim xDATA_EXTERNO2 As DataTable
        Dim i As Integer
        Dim xRetorno As String = ""
        Dim xEMPRESAS As New Empresas(minhaSESSAO, False, False)
        Dim xCLASSIFICACOES As New Classificacoes(minhaSESSAO)
        Dim xPESSOAS As New Pessoas(minhaSESSAO)
        Dim xEMPRESA As Empresas.stuEMPRESA
        Dim xCLASSIFICACAO As Classificacoes.stuCLASSIF
        Dim xPESSOA As Pessoas.stuPESSOA

        mCancelar = False

        'Cria a string de conexão
        Dim xDB_EXTERNO As IDBConnection
        Select Case mBancoExterno
            Case TiposBancoDeDados.OracleMS
                xDB_EXTERNO = New clsMS_ORACLE(RetornaConectionString)
            Case TiposBancoDeDados.NativeOracle10
                xDB_EXTERNO = New clsORACLE(RetornaConectionString)
            Case TiposBancoDeDados.SQLSERVER
                xDB_EXTERNO = New clsSQLSERVER(RetornaConectionString)
            Case Else
                xDB_EXTERNO = New clsACCESS(RetornaConectionString)
        End Select

        'Teste de conexão
        Try
            xDATA_EXTERNO = xDB_EXTERNO.RetornaTabela("select id from ultimo_acesso", 0)
        Catch ex As Exception
            xRetorno = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o banco de dados", False, False)
            GravaErro(minhaSESSAO, ex)
            GoTo Fim
        End Try
        xDATA_EXTERNO.Dispose()

        i = 0
        Try
            'Empresas
            xDATA_EXTERNO = xDB_EXTERNO.RetornaTabela("select * from empresas where id <> 1", 0)
            For Each xROW As DataRow In xDATA_EXTERNO.Rows
                RaiseEvent Progresso(minhaSESSAO.TraduzPalavra("Importando", False, False) & " " & minhaSESSAO.TraduzPalavra("empresas", False, False).ToLower(), i + 1, xDATA_EXTERNO.Rows.Count)
                If mCancelar Then
                    GoTo Fim
                End If

                xEMPRESA = New Empresas.stuEMPRESA
                xEMPRESA.Nome = CStr(xROW("nome"))

                If Not IsDBNull(xROW("cnpj")) Then
                    xEMPRESA.CNPJ = CStr(xROW("cnpj"))
                End If

                If Not IsDBNull(xROW("inscricao")) Then
                    xEMPRESA.Inscricao = CStr(xROW("inscricao"))
                End If

                If Not IsDBNull(xROW("endereco")) Then
                    xEMPRESA.Endereco = CStr(xROW("endereco"))
                End If

                If Not IsDBNull(xROW("fax")) Then
                    xEMPRESA.Fax = CStr(xROW("fax"))
                End If

                If Not IsDBNull(xROW("bairro")) Then
                    xEMPRESA.Bairro = CStr(xROW("bairro"))
                End If

                If Not IsDBNull(xROW("cep")) Then
                    xEMPRESA.CEP = CStr(xROW("cep"))
                End If

                If Not IsDBNull(xROW("cidade")) Then
                    xEMPRESA.Cidade = CStr(xROW("cidade"))
                End If

                If Not IsDBNull(xROW("obs")) Then
                    xEMPRESA.Obs = CStr(xROW("obs"))
                End If

                If Not IsDBNull(xROW("cartao_responsavel")) Then
                    xEMPRESA.Responsavel = CStr(xROW("cartao_responsavel"))
                End If

                If Not IsDBNull(xROW("telefone")) Then
                    xEMPRESA.Telefone = CStr(xROW("telefone"))
                End If

                If Not IsDBNull(xROW("estado")) Then
                    xEMPRESA.UF = CStr(xROW("estado"))
                End If

                xEMPRESA.ID = xEMPRESAS.RetornaID(xEMPRESA.Nome)

                If xEMPRESA.ID = 0 Then
                    xEMPRESAS.IncluirEmpresa(xEMPRESA)
                Else
                    xEMPRESAS.AlterarEmpresa(xEMPRESA.ID, xEMPRESA)
                End If

                i += 1
            Next
            xDATA_EXTERNO.Dispose() : xDATA_EXTERNO = Nothing
        Catch ex As Exception
            xRetorno = minhaSESSAO.TraduzPalavra("Houve um erro ao abrir tabela de", False, False) & " " & minhaSESSAO.TraduzPalavra("empresas", False, False).ToLower() & " (" & minhaSESSAO.TraduzPalavra("Linha", False, False) & " " & i.ToString & ")"
            GravaErro(minhaSESSAO, ex)
            GoTo Fim
        End Try

        'Departamentos
        i = 0
        Try
            xDATA_EXTERNO = xDB_EXTERNO.RetornaTabela("select * from departamentos", 0)
            For Each xROW As DataRow In xDATA_EXTERNO.Rows
                RaiseEvent Progresso(minhaSESSAO.TraduzPalavra("Importando", False, False) & " " & minhaSESSAO.TraduzPalavra("departamentos", False, False).ToLower() & " " & minhaSESSAO.TraduzPalavra("como", False, False).ToLower() & " '" & minhaSESSAO.TraduzPalavra("classificações", False, False).ToLower() & "'", i + 1, xDATA_EXTERNO.Rows.Count)
                If mCancelar Then
                    GoTo Fim
                End If

                xCLASSIFICACAO = New Classificacoes.stuCLASSIF
                xCLASSIFICACAO.Descricao = CStr(xROW("descricao"))

                xCLASSIFICACAO.ID = xCLASSIFICACOES.RetornaID(xCLASSIFICACAO.Descricao)

                If xCLASSIFICACAO.ID = 0 Then
                    xCLASSIFICACOES.IncluirClassificacao(xCLASSIFICACAO)
                Else
                    xCLASSIFICACOES.AlterarClassificacao(xCLASSIFICACAO.ID, xCLASSIFICACAO)
                End If

                i += 1
            Next
            xDATA_EXTERNO.Dispose() : xDATA_EXTERNO = Nothing
        Catch ex As Exception
            xRetorno = minhaSESSAO.TraduzPalavra("Houve um erro ao abrir tabela de", False, False) & " " & minhaSESSAO.TraduzPalavra("departamentos", False, False).ToLower() & " (" & minhaSESSAO.TraduzPalavra("Linha", False, False) & " " & i.ToString & ")"
            GravaErro(minhaSESSAO, ex)
            GoTo Fim
        End Try

        'Funcionários
        i = 0
        Try
            xDATA_EXTERNO = xDB_EXTERNO.RetornaTabela("select * from funcionarios where empresa_id <> 1 and invisivel = " & xDB_EXTERNO.BooleanSQL(False), 0)
            For Each xROW As DataRow In xDATA_EXTERNO.Rows
                RaiseEvent Progresso(minhaSESSAO.TraduzPalavra("Importando", False, False) & " " & minhaSESSAO.TraduzPalavra("pessoas", False, False).ToLower(), i + 1, xDATA_EXTERNO.Rows.Count)
                If mCancelar Then
                    GoTo Fim
                End If

                xPESSOA = New Pessoas.stuPESSOA
                xPESSOA.EstadoCivilID = Integer.MinValue
                xPESSOA.NIdentificador = ""
                xPESSOA.RG = ""
                xPESSOA.NFolha = ""
                xPESSOA.NProvisorio = ""

                If Not IsDBNull(xROW("n_identificador")) Then
                    xPESSOA.NIdentificador = CStr(xROW("n_identificador"))
                End If

                If Not IsDBNull(xROW("nome")) Then
                    xPESSOA.Nome = CStr(xROW("nome"))
                End If

                If Not IsDBNull(xROW("rg")) Then
                    xPESSOA.RG = CStr(xROW("rg"))
                End If

                xDATA_EXTERNO2 = xDB_EXTERNO.RetornaTabela("select nome from empresas where id = " & CStr(xROW("empresa_id")), 0)
                xPESSOA.EmpresaID = xEMPRESAS.RetornaID(CStr(xDATA_EXTERNO2.Rows(0).Item(0)))
                xDATA_EXTERNO2.Dispose()

                xPESSOA.HorarioID = 1

                If CInt(xROW("estado")) = 1 Or CInt(xROW("estado")) = 2 Then
                    xPESSOA.Estado = TipoEstadoPessoa.Ativo
                Else
                    xPESSOA.Estado = TipoEstadoPessoa.Desligado
                End If

                xDATA_EXTERNO2 = xDB_EXTERNO.RetornaTabela("select descricao from departamentos where id = " & CStr(xROW("departamento_id")), 0)
                xPESSOA.ClassificacaoID = xCLASSIFICACOES.RetornaID(CStr(xDATA_EXTERNO2.Rows(0).Item(0)))
                xDATA_EXTERNO2.Dispose()

                If Not IsDBNull(xROW("obs")) Then
                    xPESSOA.Obs = CStr(xROW("obs"))
                End If

                xPESSOA.NivelID = 1
                xPESSOA.SemDigital = CBool(xROW("nao_digital"))

                If Not IsDBNull(xROW("n_folha")) Then
                    xPESSOA.NFolha = CStr(xROW("n_folha"))
                End If

                If Not IsDBNull(xROW("n_provisorio")) Then
                    xPESSOA.NProvisorio = CStr(xROW("n_provisorio"))
                End If

                If Not IsDBNull(xROW("provisorio_data_ini")) Then
                    xPESSOA.ProvisorioInicio = CDate(xROW("provisorio_data_ini"))
                End If

                If Not IsDBNull(xROW("provisorio_data_fim")) Then
                    xPESSOA.ProvisorioFim = CDate(xROW("provisorio_data_fim"))
                End If

                If xPESSOA.NIdentificador <> "" Then
                    xPESSOA.ID = xPESSOAS.RetornaID(Pessoas.CamposPesquisa.NIdentificador, xPESSOA.NIdentificador)
                ElseIf xPESSOA.RG <> "" Then
                    xPESSOA.ID = xPESSOAS.RetornaID(Pessoas.CamposPesquisa.RG, xPESSOA.RG)
                ElseIf xPESSOA.NFolha <> "" Then
                    xPESSOA.ID = xPESSOAS.RetornaID(Pessoas.CamposPesquisa.NFolha, xPESSOA.NFolha)
                Else
                    xPESSOA.ID = xPESSOAS.RetornaID(Pessoas.CamposPesquisa.NProvisorio, xPESSOA.NProvisorio)
                End If

                xPESSOA.IDExterno = CInt(xROW("id"))

                If xPESSOA.ID = 0 Then
                    xPESSOAS.IncluirPessoa(xPESSOA)

                    If xPESSOA.NIdentificador <> "" Then
                        xPESSOA.ID = xPESSOAS.RetornaID(Pessoas.CamposPesquisa.NIdentificador, xPESSOA.NIdentificador)
                    ElseIf xPESSOA.RG <> "" Then
                        xPESSOA.ID = xPESSOAS.RetornaID(Pessoas.CamposPesquisa.RG, xPESSOA.RG)
                    ElseIf xPESSOA.NFolha <> "" Then
                        xPESSOA.ID = xPESSOAS.RetornaID(Pessoas.CamposPesquisa.NFolha, xPESSOA.NFolha)
                    Else
                        xPESSOA.ID = xPESSOAS.RetornaID(Pessoas.CamposPesquisa.NProvisorio, xPESSOA.NProvisorio)
                    End If

                Else
                    xPESSOAS.AlterarPessoa(xPESSOA.ID, xPESSOA)
                End If

                i += 1
            Next
            xDATA_EXTERNO.Dispose() : xDATA_EXTERNO = Nothing
        Catch ex As Exception
            xRetorno = minhaSESSAO.TraduzPalavra("Houve um erro ao abrir tabela de", False, False) & " " & minhaSESSAO.TraduzPalavra("pessoas", False, False).ToLower() & " (" & minhaSESSAO.TraduzPalavra("Linha", False, False) & " " & i.ToString & ")"
            GravaErro(minhaSESSAO, ex)
        End Try

Fim:
        If mCancelar Then
            xRetorno = minhaSESSAO.TraduzPalavra("Importação foi cancelada", False, False)
        End If

        Return xRetorno
    End Function

    Public Sub CancelarProcesso()
        mCancelar = True
    End Sub

    Private Function RetornaConectionString() As String
        Dim xSB As New StringBuilder

        If mBancoExterno = TiposBancoDeDados.ADONet Then
            xSB.Append("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=")
            xSB.Append(mServidor)
        ElseIf mBancoExterno = TiposBancoDeDados.SQLSERVER Then
            xSB.Append("Data Source=")
            xSB.Append(mServidor)
            xSB.Append(";User ID=")
            xSB.Append(mUsuario)
            xSB.Append(";Password=")
            xSB.Append(mSenha)
            xSB.Append(";Initial Catalog=")
            xSB.Append(mNomeBanco)
        ElseIf mBancoExterno = TiposBancoDeDados.NativeOracle10 Or mBancoExterno = TiposBancoDeDados.OracleMS Then
            xSB.Append("Data Source=")
            xSB.Append(mServidor)
            xSB.Append(";User ID=")
            xSB.Append(mUsuario)
            xSB.Append(";Password=")
            xSB.Append(mSenha)
        ElseIf mBancoExterno = TiposBancoDeDados.FirebirdServer Then
            xSB.Append("Database=")
            xSB.Append(mNomeBanco)
            xSB.Append(";Datasource=")
            xSB.Append(mServidor)
            xSB.Append(";User=")
            xSB.Append(mUsuario)
            xSB.Append(";Password=")
            xSB.Append(mSenha)
            xSB.Append(";Charset=WIN1252")

            Dim xCaminho As String = RetornaCaminhoFB()

            If System.IO.File.Exists(xCaminho & "nbackup.exe") Then
                Using xProc As New Process
                    xProc.StartInfo = New ProcessStartInfo(xCaminho & "nbackup.exe", "-f """ & mNomeBanco & """")
                    xProc.Start()
                    xProc.WaitForExit()
                End Using
            End If

        ElseIf mBancoExterno = TiposBancoDeDados.SQLServerCE Then
            xSB.Append("Data source=")
            xSB.Append(mNomeBanco)
        End If

        Return xSB.ToString
    End Function

    Private Sub ImportaConfig(ByVal xDB_EXTERNO As IDBConnection, ByVal NomeConfig As String)
        Using xDATA_EXTERNO As DataTable = xDB_EXTERNO.RetornaTabela("select valor from configs where nome = '" & If(NomeConfig, "").Replace("'", "''") & "'", 0)
            Dim xVALOR As String = ""
            If xDATA_EXTERNO.Rows.Count <> 0 AndAlso xDATA_EXTERNO.Rows(0).Item("valor") IsNot DBNull.Value Then
                xVALOR = xDATA_EXTERNO.Rows(0).Item("valor").ToString()
            End If
            minhaSESSAO.SalvarConfig(NomeConfig, xVALOR)
        End Using
    End Sub

    Private Function DecryptData(ByVal xDATA As String) As String
        If xDATA = "" Then
            Return ""
        End If

        ' Set up the encryption objects
        Dim acsp As TripleDESCryptoServiceProvider = New TripleDESCryptoServiceProvider
        Dim DES As ICryptoTransform
        Dim hashmd5 As New MD5CryptoServiceProvider

        ' Initialize the crypto tools.
        acsp.Key = hashmd5.ComputeHash(System.Text.Encoding.ASCII.GetBytes(minhaChave))
        ' Set the cipher mode.
        acsp.Mode = CipherMode.ECB
        ' Create the DES Object
        DES = acsp.CreateDecryptor

        ' Convert the base64-encoded text to an array of bytes. 
        Dim xBYTE() As Byte = System.Convert.FromBase64String(xDATA)

        ' Transform (decrypt) the byte array and return the ASCII string. 
        Return System.Text.Encoding.ASCII.GetString(DES.TransformFinalBlock(xBYTE, 0, xBYTE.Length))
    End Function

End Class
