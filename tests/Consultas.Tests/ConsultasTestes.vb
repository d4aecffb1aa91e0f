Imports FirebirdSql.Data.FirebirdClient
Imports Galnelia.Comum
Imports Galnelia.Academia
Imports Xunit

''' <summary>A new database from the configurator's scripts for the training sheet query.</summary>
Public Class BancoConsultas
    Implements IDisposable

    ''' <summary>
    ''' The field initializer runs before the constructor body, so the database exists before the
    ''' session points at it. xUnit builds one fixture for the whole class and disposes it after the
    ''' last test.
    ''' </summary>
    Public ReadOnly Conexao As String = BancoTeste.CriaBanco("consultas")
    Public ReadOnly Sessao As New Sessao()

    Public Sub New()
        Sessao.TipoSistema = TiposSistema.ModuloConsultasAcademiaNet
        Sessao.CaminhoApp = AppDomain.CurrentDomain.BaseDirectory
        Sessao.TipoBancoDeDados = TiposBancoDeDados.FirebirdServer
        Sessao.ConexaoBancoDeDados = Conexao
    End Sub

    Public Function Insere(ByVal sql As String, ParamArray valores() As Object) As Integer
        Using c As New FbConnection(Conexao)
            c.Open()
            Using cmd As New FbCommand(sql & " returning id", c)
                For i As Integer = 0 To valores.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, valores(i))
                Next
                Return CInt(cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    Public Function Exercicio(ByVal Nome As String) As Integer
        Return Insere("insert into exercicios (nome, descricao, alongamento, tipo_execucao, criacao_usu_id, criacao_data) values (@p0, 'DESC ' || @p0, 0, 0, 1, current_timestamp)", Nome)
    End Function

    ''' <summary>
    ''' Drops the database after every test in the class has run.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        BancoTeste.ApagaBanco(Conexao)
    End Sub
End Class

''' <summary>
''' The start of Consultas (modPRINCIPAL.IniciarPrograma) and what MainWindow calls in the libraries,
''' with the same arguments: finding the person, the sheets not expired, the sheet and its items,
''' and the exercise's media.
''' </summary>
Public Class ConsultasTestes
    Implements IClassFixture(Of BancoConsultas)

    ''' <summary>
    ''' All tests share this database, so each test uses only the ids of rows it inserted itself.
    ''' </summary>
    Private ReadOnly b As BancoConsultas

    Public Sub New(ByVal banco As BancoConsultas)
        b = banco
    End Sub

    <Fact>
    Public Sub IniciarProgramaLeConexaoDbIniDaPastaDoPrograma()
        Dim arquivo As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Global.Consultas.modPRINCIPAL).Assembly.Location), "conexao_db.ini")
        Dim dados As New ConexaoBancoDeDados.stuCONFIG_BANCO
        dados.TipoBancoDados = TiposBancoDeDados.FirebirdServer
        dados.NomeServidor = "localhost"
        dados.Usuario = "SYSDBA"
        dados.Senha = BancoTeste.Senha()
        ' Takes the file path from the fixture's connection string: the part before the first ";"
        ' without its "Database=" prefix.
        dados.NomeBanco = b.Conexao.Split(";"c)(0).Substring("Database=".Length)
        Call New ConexaoBancoDeDados(b.Sessao).SalvaArquivo(dados, arquivo)
        Try
            ' IniciarPrograma ends the process (End) if it does not find the file by the path it builds
            ' with "\": this needs MONO_IOMAP=all, as .ci/run sets it.
            Dim caminho As New Sessao With {.CaminhoApp = IO.Path.GetDirectoryName(arquivo)}
            Assert.True(IO.File.Exists(caminho.CaminhoApp & "conexao_db.ini"), "MONO_IOMAP=all")
            ' Reads conexao_db.ini from the program folder and builds the module's session from
            ' it.
            Global.Consultas.modPRINCIPAL.IniciarPrograma()

            Dim s As Sessao = Global.Consultas.modPRINCIPAL._sessao
            Assert.Equal(TiposSistema.ModuloConsultasAcademiaNet, s.TipoSistema)
            Assert.Equal(TiposBancoDeDados.FirebirdServer, s.TipoBancoDeDados)
            ' The connection string rebuilt from the ini must match the fixture's exactly, down to
            ' the order of its parts and the charset.
            Assert.Equal(b.Conexao, s.ConexaoBancoDeDados)
            Assert.False(UsaMiniAcesso)
        Finally
            ' Deletes the ini so that later runs do not find it.
            IO.File.Delete(arquivo)
        End Try
    End Sub

    <Fact>
    Public Sub PessoaPeloNIdentificadorEFichasNaoVencidasDaMaisNova()
        Dim pessoa As Integer = b.Insere("insert into pessoas (estado, n_identificador, nome, classificacao_id) values (0, '42', 'ALUNO', 1)")
        Dim antiga As Integer = b.Insere("insert into fichas_treino (pessoa_id, data, ciclo, vencida, criacao_usu_id, criacao_data) values (@p0, '2024-01-10', 'A', 0, 1, current_timestamp)", pessoa)
        Dim nova As Integer = b.Insere("insert into fichas_treino (pessoa_id, data, ciclo, reavaliacao, observacoes, vencida, criacao_usu_id, criacao_data) values (@p0, '2024-06-10', 'B', '2024-08-10', 'OBS', 0, 1, current_timestamp)", pessoa)
        ' Sheet C is newer than both others but has vencida = 1, so the query below must leave it
        ' out.
        b.Insere("insert into fichas_treino (pessoa_id, data, ciclo, vencida, criacao_usu_id, criacao_data) values (@p0, '2024-09-10', 'C', 1, 1, current_timestamp)", pessoa)
        Dim supino As Integer = b.Exercicio("SUPINO")
        Dim esteira As Integer = b.Exercicio("ESTEIRA")
        b.Insere("insert into fichas_treino_itens (ficha_treino_id, tipo_treino, ordem, exercicio_id, serie, repeticoes, carga) values (@p0, 1, 1, @p1, '3', '12', '20kg')", nova, supino)
        ' Esteira has tipo_treino 0 and Supino 1. Ordering by TIPO_TREINO puts ESTEIRA first even
        ' though both have order 1.
        b.Insere("insert into fichas_treino_itens (ficha_treino_id, tipo_treino, ordem, exercicio_id, serie, repeticoes, carga) values (@p0, 0, 1, @p1, '1', '10min', '')", nova, esteira)

        ' Localizar: the leading zeros of the N. Identificador do not count.
        Dim acessoPessoas As New Pessoas(b.Sessao)
        ' "0042" must find the person saved with "42".
        Assert.Equal(pessoa, acessoPessoas.RetornaID(Pessoas.CamposPesquisa.NIdentificador, "0042"))

        ' Confirmar: CarregaFichas.
        Dim acesso As New Galnelia.Comum.Consultas(b.Sessao)
        Dim fichas As DataTable = acesso.RetornaTabela("select t.id, t.data, t.ciclo from fichas_treino t where t.pessoa_id = " & pessoa &
                                                       " and vencida = " & acesso.BooleanSQL(False) & " order by data desc, ciclo", 0, False)
        ' Newest first: B from 2024-06-10, then A from 2024-01-10. C is excluded because it has
        ' expired.
        Assert.Equal({nova, antiga}, fichas.AsEnumerable().Select(Function(r) CInt(r("id"))).ToArray())

        ' cboFICHAS.SelectionChanged: CarregaDadosFichaTreino.
        Dim ficha As New FichaTreino.stFichaTreino
        Assert.True(New FichaTreino(b.Sessao).LocalizarFichaTreino(nova, ficha))
        Assert.Equal("ALUNO", acessoPessoas.RetornaNome(ficha.PessoaID))
        Assert.Equal("OBS", ficha.Observacoes)
        ' Reavaliacao was saved as '2024-08-10' and is shown day first.
        Assert.Equal("10/08/2024", ficha.Reavaliacao.ToString("dd/MM/yyyy"))
        Dim itens As DataTable = acesso.RetornaTabela("SELECT ft.ficha_treino_id, exercicio_id, ft.ordem,  ft.serie, ft.repeticoes, ft.carga, ex.nome AS exercicio, ft.tipo_treino " &
                                                      "FROM   fichas_treino_itens ft INNER JOIN exercicios ex ON ex.id = ft.exercicio_id WHERE ficha_treino_id = " & ficha.ID &
                                                      " ORDER BY TIPO_TREINO, ORDEM", 0, False)
        Assert.Equal({"ESTEIRA", "SUPINO"}, itens.AsEnumerable().Select(Function(r) r("exercicio").ToString()).ToArray())
        ' Row 1 is SUPINO, the only item with a load.
        Assert.Equal("20kg", itens.Rows(1)("carga").ToString())
    End Sub

    <Fact>
    Public Sub MidiasDoExercicioFotosComBytesEVideoPeloId()
        Dim ex As Integer = b.Exercicio("AGACHAMENTO")
        b.Insere("insert into exercicios_arquivos (exercicio_id, ordem, nome, tipo, arquivo) values (@p0, 1, 'agacha.png', 0, @p1)", ex, New Byte() {1, 2, 3})
        Dim video As Integer = b.Insere("insert into exercicios_arquivos (exercicio_id, ordem, nome, tipo, arquivo) values (@p0, 2, 'agacha.mp4', 1, @p1)", ex, New Byte() {9, 8})

        ' Double click on the exercise: LocalizarExercicio, then CarregaArquivos of the photos only.
        Dim acessoExercicio As New Exercicios(b.Sessao)
        Dim dados As New Exercicios.stExercicio
        Assert.True(acessoExercicio.LocalizarExercicio(ex, dados))
        Dim arquivos As List(Of Exercicios.stMidia) = dados.Midia
        ' Asks for the bytes of photos only. The assert below shows the video stays in the list
        ' with Dados Nothing, in its saved order.
        acessoExercicio.CarregaArquivos(ex, arquivos, Exercicios.TipoMidia.Foto)
        Assert.Equal({Exercicios.TipoMidia.Foto, Exercicios.TipoMidia.Video}, arquivos.Select(Function(m) m.Tipo).ToArray())
        Assert.Equal(New Byte() {1, 2, 3}, arquivos(0).Dados)
        Assert.Null(arquivos(1).Dados)

        ' Double click on the media: the bytes by id.
        Assert.Equal(New Byte() {9, 8}, acessoExercicio.RetornaBytesArquivo(arquivos(1).Id))
        Assert.Equal(video, arquivos(1).Id)
    End Sub

End Class
