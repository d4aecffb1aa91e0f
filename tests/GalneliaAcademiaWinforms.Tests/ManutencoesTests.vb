Imports Galnelia.Academia
Imports Galnelia.Comum
Imports Xunit

''' <summary>A new database for the Manutenções menu, with the session of user 1 and conexao_db.ini in a folder of its own.</summary>
Public Class BancoManutencoes
    Inherits BancoSessao

    ''' <summary>
    ''' Each fixture instance gets its own temporary folder: the GUID in "N" format is 32 hex digits
    ''' with no hyphens, and the first 8 form the suffix. The folder becomes the session's app path
    ''' and holds the ini file, the backup copies and the layout and import files that the tests
    ''' write.
    ''' </summary>
    Public ReadOnly Pasta As String = IO.Path.Combine(IO.Path.GetTempPath(), "manut_" & Guid.NewGuid().ToString("N").Substring(0, 8))

    ''' <summary>
    ''' VB runs field initializers after the MyBase.New call and before the rest of this body, so
    ''' Pasta already holds its path when the folder is created below.
    ''' </summary>
    Public Sub New()
        MyBase.New("manutencoes")
        ' Directory.CreateDirectory creates every missing parent, so this one call creates both
        ' Pasta and its fotos subfolder.
        IO.Directory.CreateDirectory(IO.Path.Combine(Pasta, "fotos"))
        ' The trailing slash is needed because code that uses CaminhoApp appends file names
        ' straight to it, as the ini path below does.
        Sessao.CaminhoApp = Pasta & "/"

        ' ExecutaBackup reads the database's file name and login from conexao_db.ini, as the program does.
        Dim ini As New FirebirdSql.Data.FirebirdClient.FbConnectionStringBuilder(Conexao)
        ' Writes conexao_db.ini into the private folder. Server is localhost, and user, password
        ' and database file come from the fixture's own connection string through
        ' FbConnectionStringBuilder. A backup made through this session therefore copies this test
        ' database. "Call New ... ." runs a method on an instance that is never stored.
        Call New ConexaoBancoDeDados(Sessao).SalvaArquivo(New ConexaoBancoDeDados.stuCONFIG_BANCO With {
            .TipoBancoDados = TiposBancoDeDados.FirebirdServer, .NomeServidor = "localhost", .Usuario = ini.UserID,
            .Senha = ini.Password, .NomeBanco = ini.Database}, Sessao.CaminhoApp & "conexao_db.ini")
    End Sub

    ''' <summary>
    ''' The base cleanup runs first. Only then is the folder deleted recursively (True), along with
    ''' everything the tests left in it.
    ''' </summary>
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        IO.Directory.Delete(Pasta, True)
    End Sub
End Class

''' <summary>Manutenções: users, restrictions, log, database and task schedule.</summary>
Public Class ManutencoesUsuariosBancoTestes
    Implements IClassFixture(Of BancoManutencoes)

    ''' <summary>
    ''' xUnit builds a new test-class instance for each test but passes the same fixture to all of
    ''' them. Data written by one test stays visible to the others, so each test uses names and
    ''' numbers of its own.
    ''' </summary>
    Private ReadOnly b As BancoManutencoes
    Private ReadOnly s As Sessao

    Public Sub New(ByVal banco As BancoManutencoes)
        b = banco
        s = banco.Sessao
    End Sub

    <Fact>
    Public Sub CadastroDeUsuariosERestricoes()
        ' The second insert differs only in case and is refused with NomeJaExistente, so the name
        ' check ignores case. The id is then read back by the uppercase name.
        Dim u As New Usuarios(s)
        Assert.Equal(Usuarios.ResultadoGravacaoUsuario.OK, u.IncluirUsuario(New Usuarios.stuUSUARIOS With {.Nome = "RECEPCAO", .SenhaEntrada = "1"}))
        Assert.Equal(Usuarios.ResultadoGravacaoUsuario.NomeJaExistente, u.IncluirUsuario(New Usuarios.stuUSUARIOS With {.Nome = "recepcao", .SenhaEntrada = "1"}))
        Dim id As Integer = CInt(b.Valor("select id from usuarios where nome = 'RECEPCAO'"))

        ' Menu restrictions (frmMENUS) and register restrictions (frmRESTRI_CADASTRO)
        Assert.True(u.IncluiRestricaoMenu(id, "mnu2PROCESSOS"))
        ' Restrictions are per menu name: restricting mnu2PROCESSOS leaves mnu3LOG free.
        Assert.True(u.VerificaMenuRestrito(id, "mnu2PROCESSOS"))
        Assert.False(u.VerificaMenuRestrito(id, "mnu3LOG"))
        ' ApagaRestricaoMenuTodos removes every menu restriction of the user, so the earlier check
        ' now fails.
        Assert.True(u.ApagaRestricaoMenuTodos(id))
        Assert.False(u.VerificaMenuRestrito(id, "mnu2PROCESSOS"))

        ' Register restrictions are kept per screen and per action. Barring Excluir on special
        ' numbers leaves Incluir allowed.
        Dim r As New RestricoesCadastros(s)
        r.IncluirRestricao(id, RestricoesCadastros.TiposTelasCadastro.NumerosEspeciais, RestricoesCadastros.TiposAcao.Excluir)
        Assert.True(r.VerificaRestricaoCadastro(id, RestricoesCadastros.TiposTelasCadastro.NumerosEspeciais, RestricoesCadastros.TiposAcao.Excluir))
        Assert.False(r.VerificaRestricaoCadastro(id, RestricoesCadastros.TiposTelasCadastro.NumerosEspeciais, RestricoesCadastros.TiposAcao.Incluir))
    End Sub

    ''' <summary>A user barred from adding special equipment (frmRESTRI_CADASTRO): the screen is not told the save went through.</summary>
    <Fact>
    Public Sub EquipamentoEspecialComInclusaoRestrita()
        ' This second session shares the connection but acts as user 99. The restriction is
        ' written through s (user 1) and checked against the acting user of so.
        Dim so As New Sessao With {.TipoSistema = s.TipoSistema, .CaminhoApp = s.CaminhoApp, .TipoBancoDeDados = s.TipoBancoDeDados, .ConexaoBancoDeDados = s.ConexaoBancoDeDados}
        so.DadosUsuario = New Usuarios.stuUSUARIOS With {.ID = 99}
        Call New RestricoesCadastros(s).IncluirRestricao(99, RestricoesCadastros.TiposTelasCadastro.EquipamentosEspeciais, RestricoesCadastros.TiposAcao.Incluir)
        Dim d As New EquipamentosEspeciais.stuEQUIPESP With {.Codigo = "7", .Descricao = "CONTROLADORA RESTRITA", .Tipo = 2, .Config = ""}
        ' AcaoNaoPermitida alone could hide a partial write, so the count query below confirms no
        ' row was stored.
        Assert.Equal(EquipamentosEspeciais.ResultadoGravacaoEquipEsp.AcaoNaoPermitida, New EquipamentosEspeciais(so).IncluirEquipEsp(d))
        Assert.Equal(0, CInt(b.Valor("select count(*) from equips_especiais where descricao = 'CONTROLADORA RESTRITA'")))
    End Sub

    <Fact>
    Public Sub LogDeInformacoesMostraAcaoEDataEExcluiAteUmaData()
        GeraLog(s, 227, "ID 99")
        ' Reads logs dated between today and tomorrow, newest first, so row 0 is the entry just
        ' generated.
        Dim t As DataTable = New LogsDeInformacoes(s).RetornaTabelaLogs(1, "data_hora DESC", 10, Today, Today.AddDays(1))
        Assert.Equal("Exclusao de usuario", t.Rows(0)("descricao").ToString)
        Assert.False(IsDBNull(t.Rows(0)("data_hora")))
        ' The cutoff is one minute ahead, so the entry stamped Now falls before it and is removed.
        ' The unfiltered read that follows then finds no rows.
        Assert.True(New LogsDeInformacoes(s).ExcluirLogs(Now.AddMinutes(1)))
        Assert.Equal(0, New LogsDeInformacoes(s).RetornaTabelaLogs().Rows.Count)
    End Sub

    <Fact>
    Public Sub BackupDoFirebirdPeloNbackupDoRegistro()
        ' The code takes the folder up to the last backslash, as the paths are written on Windows.
        Dim arquivo As String = b.Pasta.Replace("/", "\") & "\copia.fdb"
        ' An empty string from ExecutaBackup means success. The file's size is checked as well.
        Assert.Equal("", s.ExecutaBackup(arquivo))
        Assert.True(New IO.FileInfo(arquivo).Length > 0)
        ' The database was unlocked after the copy: no delta file is left and a second backup runs.
        Dim banco As String = New FirebirdSql.Data.FirebirdClient.FbConnectionStringBuilder(b.Conexao).Database
        ' With nbackup, a locked database writes its changes to a .delta file beside it. Its
        ' absence shows the lock taken for the copy was released.
        Assert.False(IO.File.Exists(banco & ".delta"))
        ' The copy is deleted so the second run writes a new file. Its success shows the database
        ' was left in a state that allows another backup.
        IO.File.Delete(arquivo)
        Assert.Equal("", s.ExecutaBackup(arquivo))
    End Sub

    <Fact>
    Public Sub AgendaDeTarefasEEmailsDeAviso()
        Dim a As New AgendaTarefas(s)
        Dim avisos As New AvisosEmail(s)
        Dim cfg As New AvisosEmail.stConfigAvisosEmail With {.EnviarAtrasoPagto = True, .AtrasoPagtoNumDias = 0, .AtrasoPagtoAssunto = "Atraso", .AtrasoPagtoTexto = "Procure a secretaria"}
        ' With EnviarAtrasoPagto on, 0 days is rejected. The same config with 5 days is accepted.
        Assert.Equal(AvisosEmail.ResultadoGravacaoConfigs.AtrasoPagtoNumDiasInvalido, avisos.ChecaDados(cfg))
        cfg.AtrasoPagtoNumDias = 5
        Assert.Equal(AvisosEmail.ResultadoGravacaoConfigs.OK, avisos.ChecaDados(cfg))

        ' Obs carries the whole email config, serialized by ConfigsToString. StringToConfigs turns
        ' it back later, and the 5 days survive the round trip.
        Dim t As New AgendaTarefas.stuAGENDA With {.TipoTarefa = AgendaTarefas.TipoTarefa.EnvioAvisosEmail, .Data = Today, .Hora = "08:00", .Obs = avisos.ConfigsToString(cfg)}
        Assert.Equal(AgendaTarefas.ResultadoGravacaoAgenda.OK, a.IncluirAgenda(t))
        ' The same structure is reused with another task type, so a second agenda row is inserted.
        ' For a backup task, Obs holds the target path.
        t.TipoTarefa = AgendaTarefas.TipoTarefa.GerarBackup
        t.Obs = "/tmp/copia.fdb"
        t.BackupRemoto = True
        Assert.Equal(AgendaTarefas.ResultadoGravacaoAgenda.OK, a.IncluirAgenda(t))

        Dim lida As New AgendaTarefas.stuAGENDA
        Dim id As Integer = CInt(b.Valor("select id from agenda_tarefas where tipo_tarefa = 5"))
        Assert.True(a.LocalizarAgenda(id, lida))
        Assert.Equal(5, avisos.StringToConfigs(lida.Obs).AtrasoPagtoNumDias)
        ' Both tasks were given Today as their date, so the list for today has exactly these 2
        ' rows.
        Assert.Equal(2, a.RetornaTarefasAgendadas(Today).Rows.Count)
    End Sub

    <Fact>
    Public Sub OpcoesDeLimpezaDesligamPessoasSemAcesso()
        Dim l As New LimpezaBanco(s)
        ' The 30-day setting is saved and read back before cleaning runs, so ExecutaLimpeza works
        ' with it.
        l.AlterarConfiguracoes(New LimpezaBanco.stCONFIG With {.DesligarPessoasDias = 30})
        Assert.Equal(30, l.ReceberConfiguracoes().DesligarPessoasDias)
        Dim p As New Pessoas(s)
        Assert.Equal(Pessoas.ResultadoGravacaoPessoa.OK, p.IncluirPessoa(New Pessoas.stuPESSOA With {.Nome = "ALUNO SEM ACESSO", .EmpresaID = 1, .ClassificacaoID = 1, .HorarioID = 1, .NivelID = 1, .EstadoCivilID = Integer.MinValue, .NIdentificador = "777"}))
        ' The person was just created and has no access records. After cleaning, its state in the
        ' table equals TipoEstadoPessoa.Desligado.
        Assert.Equal("", l.ExecutaLimpeza())
        Assert.Equal(CInt(TipoEstadoPessoa.Desligado), CInt(b.Valor("select estado from pessoas where nome = 'ALUNO SEM ACESSO'")))
    End Sub
End Class

''' <summary>Manutenções: supporting registers (special numbers, questions, photos, forms, bank slips, processes, notices, imports).</summary>
Public Class ManutencoesCadastrosTestes
    Implements IClassFixture(Of BancoManutencoes)

    ''' <summary>
    ''' This class has its own BancoManutencoes instance, separate from the one the user and
    ''' database tests share.
    ''' </summary>
    Private ReadOnly b As BancoManutencoes
    Private ReadOnly s As Sessao

    Public Sub New(ByVal banco As BancoManutencoes)
        b = banco
        s = banco.Sessao
    End Sub

    <Fact>
    Public Sub CadastroDeNumerosEspeciais()
        Dim n As New NumerosEspeciais(s)
        Assert.Equal(NumerosEspeciais.ResultadoGravacaoNumEspecial.Ok, n.IncluirNumEspecial(New NumerosEspeciais.stuNUMERO_ESPECIAL With {.Numero = "9999", .NReduzido = "99"}))
        Assert.Equal(NumerosEspeciais.ResultadoGravacaoNumEspecial.NumeroJaExistente, n.IncluirNumEspecial(New NumerosEspeciais.stuNUMERO_ESPECIAL With {.Numero = "9999"}))
        ' A number of a single space is reported as NumeroVazio rather than stored.
        Assert.Equal(NumerosEspeciais.ResultadoGravacaoNumEspecial.NumeroVazio, n.IncluirNumEspecial(New NumerosEspeciais.stuNUMERO_ESPECIAL With {.Numero = " "}))
        ' AlterarNumEspecial finds the record by its old number, 9999, and can change the number
        ' itself. Lookup and deletion then use 8888.
        Assert.Equal(NumerosEspeciais.ResultadoGravacaoNumEspecial.Ok, n.AlterarNumEspecial("9999", New NumerosEspeciais.stuNUMERO_ESPECIAL With {.Numero = "8888", .NReduzido = "88"}))
        Dim lido As New NumerosEspeciais.stuNUMERO_ESPECIAL
        Assert.True(n.LocalizarNumEspecial("8888", lido))
        Assert.Equal("88", lido.NReduzido)
        Assert.Equal(NumerosEspeciais.ResultadoExclusaoNumEspecial.Ok, n.ExcluirNumEspecial("8888"))
        ' Deleting the same number twice shows the second call reports RegistroNaoEncontrado
        ' instead of succeeding.
        Assert.Equal(NumerosEspeciais.ResultadoExclusaoNumEspecial.RegistroNaoEncontrado, n.ExcluirNumEspecial("8888"))
    End Sub

    <Fact>
    Public Sub PerguntasAdicionaisETiposDeFotos()
        Dim p As New PerguntasAdicionais(s)
        ' IncluirPadroes is run twice. The count staying the same shows the second call adds no
        ' duplicate defaults.
        p.IncluirPadroes()
        Dim qtd As Integer = CInt(b.Valor("select count(*) from perguntas_adicionais"))
        Assert.True(qtd > 1)
        p.IncluirPadroes()
        Assert.Equal(qtd, CInt(b.Valor("select count(*) from perguntas_adicionais")))
        Dim id As Integer = p.RetornaID("PESO")
        ' ConfigurarOrdem writes the new order straight to the question's row, checked with raw
        ' SQL.
        Assert.True(p.ConfigurarOrdem(id, 40))
        Assert.Equal(40, CInt(b.Valor("select ordem from perguntas_adicionais where id = " & id)))

        Dim f As New TiposFotos(s)
        Assert.Equal(TiposFotos.ResultadoGravacaoTiposFotos.OK, f.IncluirTipoFoto(New TiposFotos.stuFOTO With {.Descricao = "DOCUMENTO", .Ordem = 2}))
        Assert.Equal(TiposFotos.ResultadoGravacaoTiposFotos.DescricaoJaExistente, f.IncluirTipoFoto(New TiposFotos.stuFOTO With {.Descricao = "DOCUMENTO"}))
        ' Id 1 cannot be deleted: the call answers ExcluirID1. A type added here is deleted
        ' normally.
        Assert.Equal(TiposFotos.ResultadoExclusaoTiposFotos.ExcluirID1, f.ExcluirTipoFoto(1))
        Assert.Equal(TiposFotos.ResultadoExclusaoTiposFotos.OK, f.ExcluirTipoFoto(f.RetornaID("DOCUMENTO")))
    End Sub

    <Fact>
    Public Sub TipoDeFotoSobeComPesquisaSemRepetirOrdem()
        Dim f As New TiposFotos(s)
        For Each d As String In {"FRENTE A", "PERFIL", "FRENTE B"}
            ' Each type takes max(ordem)+1 read just before its insert. With a maximum of m, the
            ' three get m+1, m+2 and m+3.
            Assert.Equal(TiposFotos.ResultadoGravacaoTiposFotos.OK, f.IncluirTipoFoto(New TiposFotos.stuFOTO With {.Descricao = d, .Ordem = CInt(b.Valor("select max(ordem) from fotos_cadastro")) + 1}))
        Next
        ' Manutenções > Tipos de Fotos: a quick search for "FRENTE" hides PERFIL, FRENTE B is picked and moved up.
        Dim tela As New Galnelia.AcademiaWinforms.frmTIPOSFOTOS
        ' The screen is opened inside the main window with the fixture's session before its
        ' controls are used.
        BancoSessao.AbreNaJanelaPrincipal(s, tela)
        CType(tela.Controls.Find("txtPESQUISA_RAPIDA", True)(0), Windows.Forms.Control).Text = "FRENTE"
        ' AplicaFiltro is private and is reached by reflection with NonPublic and Instance flags.
        ' Nothing means it takes no arguments.
        tela.GetType().GetMethod("AplicaFiltro", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tela, Nothing)
        Dim grade As Windows.Forms.DataGridView = CType(tela.Controls.Find("dgvGRADE", True)(0), Windows.Forms.DataGridView)
        ' The filter on FRENTE leaves two rows. Row 1 is the second of them, and the Concluir-free
        ' move-up acts on that current row.
        Assert.Equal(2, grade.Rows.Count)
        grade.CurrentCell = grade.Rows(1).Cells(1)
        CType(tela.Controls.Find("btnCIMA", True)(0), Windows.Forms.Button).PerformClick()
        tela.Close()
        ' Every type keeps an order of its own.
        Assert.Equal(CInt(b.Valor("select count(*) from fotos_cadastro")), CInt(b.Valor("select count(distinct ordem) from fotos_cadastro")))
    End Sub

    <Fact>
    Public Sub FichasDeAnamneseEAvaliacaoEFichaDeInscricao()
        Dim a As New FichaAnamnese(s)
        Assert.Equal(FichaAnamnese.ResultadoGravacaoFichaAnamneseQuestao.OK, a.IncluirFichaAnamneseQuestao(New FichaAnamnese.stFichaAnamneseQuestao With {.Descricao = "FUMA?"}))
        ' Questions are unique by description: a second FUMA? is refused.
        Assert.Equal(FichaAnamnese.ResultadoGravacaoFichaAnamneseQuestao.DescricaoJaExiste, a.IncluirFichaAnamneseQuestao(New FichaAnamnese.stFichaAnamneseQuestao With {.Descricao = "FUMA?"}))
        Dim q As Integer = a.RetornaQuestaoID("FUMA?")
        Assert.Equal(FichaAnamnese.ResultadoGravacaoFichaAnamneseAlternativa.OK, a.IncluirFichaAnamneseAlternativa(New FichaAnamnese.stFichaAnamneseAlternativa With {.AnamneseQuestaoID = q, .Descricao = "SIM", .TipoCampo = FichaAnamnese.TipoCampo.OptionBox}))
        ' The alternative is linked through the question's id, so that question lists exactly one
        ' link.
        Assert.Equal(1, a.RetornaLigacoesQuestoesAlternativas(q).Rows.Count)

        Dim av As New FichaAvaliacao(s)
        av.IncluirQuestoesPadrao()
        Assert.True(CInt(b.Valor("select count(*) from avaliacao_questoes")) > 0)

        Dim fi As New FichaInscricao(s)
        ' The RTF text is saved and read back through a ByRef string. The Boolean result tells
        ' whether data was found.
        fi.SalvarDadosRTF("{\rtf1 FICHA}")
        Dim rtf As String = ""
        Assert.True(fi.RetornaDadosRTF(rtf))
        Assert.Contains("FICHA", rtf)
    End Sub

    <Fact>
    Public Sub LayoutsDeExportacaoDeBoletos()
        Dim l As New BoletosLayouts(s)
        ' NovaOrdem gives the next free order for the layout name. It is taken before the first
        ' line is inserted.
        Dim d As New BoletosLayouts.stuLAYOUT With {.Nome = "BANCO X", .Campo = BoletosLayouts.TCampoLayout.PessoaNome, .Valor = "30", .Ordem = l.NovaOrdem("BANCO X"), .Secao = BoletosLayouts.TSecaoLayout.Detalhe}
        Assert.Equal(BoletosLayouts.ResultadoGravacaoLayout.Ok, l.IncluirLayout(d))
        ' Inserting the same line again clashes on its order and is refused with OrdemJaExiste.
        Assert.Equal(BoletosLayouts.ResultadoGravacaoLayout.OrdemJaExiste, l.IncluirLayout(d))
        d.Valor = ""
        d.Ordem = 2
        ' Order 2 is free, so the refusal here comes from the empty Valor alone.
        Assert.Equal(BoletosLayouts.ResultadoGravacaoLayout.ValorVazio, l.IncluirLayout(d))
        ' After one stored line and one refused line, NovaOrdem gives 2. This shows the refused
        ' line was not stored.
        Assert.Equal(2, l.NovaOrdem("BANCO X"))
        ' A non-empty string from TestaNomeLayout reports a problem with the name pair passed.
        Assert.NotEqual("", l.TestaNomeLayout("", "BANCO X"))
        ' The layout is renamed, so the file imports and the queries below use BANCO Y.
        l.AlteraNome("BANCO X", "BANCO Y")
        ' A layout file that fails part way leaves the stored layout as it was.
        Dim arquivo As String = IO.Path.Combine(b.Pasta, "layout.txt")
        ' The file holds the layout name, a flag and two lines. The last line has no "=value"
        ' part, so the import fails, and the stored value 30 stays as it was.
        IO.File.WriteAllLines(arquivo, {"BANCO Y", "False", "1Pessoa - Nome=40", "1Pessoa - Nome"})
        Assert.False(l.ImportarArquivoLayout(arquivo, "", False))
        ' Firebird's list() joins every value of the layout. Getting "30", and later "40", means
        ' the layout still has a single line.
        Assert.Equal("30", b.Valor("select list(valor) from boletos_layouts where nome = 'BANCO Y'").ToString)
        IO.File.WriteAllLines(arquivo, {"BANCO Y", "False", "1Pessoa - Nome=40"})
        ' The same file without the faulty line imports. The stored 30 is replaced by 40 instead
        ' of a second line being added.
        Assert.True(l.ImportarArquivoLayout(arquivo, "", False))
        Assert.Equal("40", b.Valor("select list(valor) from boletos_layouts where nome = 'BANCO Y'").ToString)
        Assert.Equal(BoletosLayouts.ResultadoExclusaoLayout.Ok, l.ExcluirLayout("BANCO Y"))
    End Sub

    <Fact>
    Public Sub ProcessosEAvisosDoSistema()
        Dim p As New Processos(s)
        Assert.Equal(Processos.ResultadoGravacaoProcessos.OK, p.IncluirProcesso(New Processos.stuPROCESSO With {.Descricao = "AVISAR RECEPCAO"}))
        ' Descriptions are unique: repeating one is refused with DescricaoJaExistente. The process
        ' is found by description to be deleted.
        Assert.Equal(Processos.ResultadoGravacaoProcessos.DescricaoJaExistente, p.IncluirProcesso(New Processos.stuPROCESSO With {.Descricao = "AVISAR RECEPCAO"}))
        Assert.Equal(Processos.ResultadoExclusaoProcessos.OK, p.ExcluirProcesso(p.RetornaID("AVISAR RECEPCAO")))

        Dim av As New AvisosSistema(s)
        ' With birthday notices on, a negative number of days' notice is refused with
        ' DiasAnivesarioInvalido.
        Assert.Equal(AvisosSistema.ResultadoGravacaoAvisos.DiasAnivesarioInvalido, av.SalvarAvisos(New AvisosSistema.stConfigAvisos With {.AvisarAniversarios = True, .AvisarAniversariosDiasAntecedencia = -1}))
        ' The overdue-accounts setting of 10 days is saved and then read back by LerAvisos.
        Assert.Equal(AvisosSistema.ResultadoGravacaoAvisos.OK, av.SalvarAvisos(New AvisosSistema.stConfigAvisos With {.AvisarContasAtraso = True, .AvisarContasAtrasoSuperiorDias = 10}))
        Assert.Equal(10, av.LerAvisos().AvisarContasAtrasoSuperiorDias)
    End Sub

    <Fact>
    Public Sub ImportacaoDePessoasPorLayoutDeColunas()
        Dim imp As New ImportacaoPessoas(s)
        ' Each field is cut from every line by position and length. The identifier takes the first
        ' 5 characters, and the name the next 15.
        imp.IncluirCampo(New ImportacaoPessoas.stuLAYOUT With {.Campo = 1, .Posicao = 1, .Tamanho = 5})
        imp.IncluirCampo(New ImportacaoPessoas.stuLAYOUT With {.Campo = 4, .Posicao = 6, .Tamanho = 15})
        ' Empresa (CNPJ) and classificação left blank take the defaults; horário and nível by name.
        imp.IncluirCampo(New ImportacaoPessoas.stuLAYOUT With {.Campo = 5, .Posicao = 21, .Tamanho = 1})
        imp.IncluirCampo(New ImportacaoPessoas.stuLAYOUT With {.Campo = 9, .Posicao = 22, .Tamanho = 1})
        imp.IncluirCampo(New ImportacaoPessoas.stuLAYOUT With {.Campo = 6, .Posicao = 23, .Tamanho = 20})
        imp.IncluirCampo(New ImportacaoPessoas.stuLAYOUT With {.Campo = 7, .Posicao = 43, .Tamanho = 6})
        Dim arquivo As String = IO.Path.Combine(b.Pasta, "pessoas.txt")
        ' Both lines share one fixed-width layout. The name column is padded with spaces, so the
        ' comparison below trims the stored name.
        IO.File.WriteAllLines(arquivo, {"00101ANA SOUZA        POR NIVEL DE ACESSONENHUM", "00102BRUNO LIMA       POR NIVEL DE ACESSONENHUM"})
        Dim r As ImportacaoPessoas.stuRESPOSTA_IMPORTACAO = imp.ImportarArquivo(arquivo)
        Assert.Equal(ImportacaoPessoas.TipoResposta.OK, r.Resposta)
        ' The identifier column holds 00102, but the row is found with n_identificador '102'.
        Assert.Equal("BRUNO LIMA", b.Valor("select nome from pessoas where n_identificador = '102'").ToString.Trim)
        ' A path that does not exist gives ArquivoNaoEncontrado in the response. Nothing is
        ' thrown.
        Assert.Equal(ImportacaoPessoas.TipoResposta.ArquivoNaoEncontrado, imp.ImportarArquivo(arquivo & ".x").Resposta)
    End Sub

    <Fact>
    Public Sub ImportarBancoDeOutroAcademiaNet()
        ' A second database is created as the source of the import. The Finally block drops it
        ' even when an assertion fails.
        Dim origem As String = BancoTeste.CriaBanco("origem")
        Try
            Dim so As New Sessao With {.TipoSistema = TiposSistema.SistemaPrincipal, .CaminhoApp = b.Sessao.CaminhoApp, .TipoBancoDeDados = TiposBancoDeDados.FirebirdServer, .ConexaoBancoDeDados = origem}
            so.DadosUsuario = New Usuarios.stuUSUARIOS With {.ID = 1, .Administrador = True}
            ' The holiday is written into the source database through its own session, so, after
            ' import, it can only reach the fixture's database through ImportarAcademiaNet.
            Call New Feriados(so).IncluirFeriado(New Feriados.stuFERIADO With {.Descricao = "FERIADO IMPORTADO", .Data = New Date(2030, 1, 2)})

            Dim cs As New FirebirdSql.Data.FirebirdClient.FbConnectionStringBuilder(origem)
            ' The importer runs on the fixture's session. It reaches the source through the
            ' server, file, user and password taken from the source's connection string.
            Dim imp As New ImportarBancos(s) With {.BancoExterno = TiposBancoDeDados.FirebirdServer, .Servidor = "localhost", .NomeBanco = cs.Database, .Usuario = cs.UserID, .Senha = cs.Password}
            ' An empty string means the import finished without error. Exactly one copy of the
            ' holiday must arrive.
            Assert.Equal("", imp.ImportarAcademiaNet())
            Assert.Equal(1, CInt(b.Valor("select count(*) from feriados where descricao = 'FERIADO IMPORTADO'")))
            ' The identities start after the imported ids, so the program's own inserts go on working.
            Assert.Equal(Feriados.ResultadoGravacaoFeriado.OK, New Feriados(s).IncluirFeriado(New Feriados.stuFERIADO With {.Descricao = "FERIADO LOCAL", .Data = New Date(2030, 1, 3)}))
        Finally
            BancoTeste.ApagaBanco(origem)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a person with ids 1 for company, classification, schedule and level, then reads its id
    ''' back by name. The name goes straight into the SQL text, so it must contain no quote and must
    ''' be unique in the fixture database.
    ''' </summary>
    Private Function NovaPessoa(ByVal Nome As String, ByVal NIdentificador As String) As Integer
        Assert.Equal(Pessoas.ResultadoGravacaoPessoa.OK, New Pessoas(s).IncluirPessoa(New Pessoas.stuPESSOA With {.Nome = Nome, .EmpresaID = 1, .ClassificacaoID = 1, .HorarioID = 1, .NivelID = 1, .EstadoCivilID = Integer.MinValue, .NIdentificador = NIdentificador}))
        Return CInt(b.Valor("select id from pessoas where nome = '" & Nome & "'"))
    End Function

    <Fact>
    Public Sub BloqueioExtraComHoraInvalidaMantemAsPessoas()
        ' Cadastros > Bloqueios Extras > Alterar: a start time of 25:00 is refused and the block keeps its person.
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' The screen reads typed times under the thread's culture, so pt-BR is set here. The
        ' Finally block restores the culture, and later tests on this thread keep theirs.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Try
            Dim pessoa As Integer = NovaPessoa("GIL BLOQUEADO", "888")
            Dim g As New BloqueiosExtrasGrupo(s)
            Assert.Equal(BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.OK, g.IncluirGrupoBloqueioExtra(New BloqueiosExtrasGrupo.stuBLOQEXTRASGRUPO With {.Descricao = "FERIAS"}))
            Dim grupo As Integer = g.RetornaID("FERIAS")
            Assert.Equal(BloqueiosExtras.ResultadoGravacaoBloqueioExtra.OK, New BloqueiosExtras(s).IncluirBloqueioExtra(New BloqueiosExtras.stuBLOQEXTRAS With {
                .PessoaID = pessoa, .GrupoBloqueioID = grupo, .DataInicio = Today, .DataFim = Today.AddDays(5), .HoraInicio = "08:00", .HoraFim = "18:00",
                .Obs = "FERIAS", .MsgDisplay = "EM FERIAS".PadRight(32)}))

            Dim tela As New Galnelia.AcademiaWinforms.frmBLOQUEIOEXTRA_DADOS
            BancoSessao.AbreNaJanelaPrincipal(s, tela)
            ' Carrega_dados fills the screen with the group's blocks, so its grid starts with the
            ' one person added.
            tela.Carrega_dados(grupo)
            Assert.Equal(1, CType(tela.Controls.Find("dgvGRADE", True)(0), Windows.Forms.DataGridView).RowCount)
            ' 25:00 is not a valid time. Concluir has to refuse it.
            tela.Controls.Find("mskHORA_INI", True)(0).Text = "25:00"
            ' The click runs inside FechandoCaixas, the wrapper used for each Concluir click in
            ' these screen tests.
            BancoSessao.FechandoCaixas(Sub() BancoSessao.Clica(tela, "btnCONCLUIR"))
            tela.Close()
            ' After the refusal, the group still holds exactly its one block for the person.
            Assert.Equal(1, CInt(b.Valor("select count(*) from bloqueios_extras where grupo_bloqueio_id = " & grupo & " and pessoa_id = " & pessoa)))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    <Fact>
    Public Sub HorarioNovoComEspacoNoNomeGuardaAsFaixas()
        ' Cadastros > Horários > Incluir: one time range on equipment 900, and the name typed with a leading space,
        ' while another schedule's item has a higher id.
        Using c As New FirebirdSql.Data.FirebirdClient.FbConnection(b.Conexao)
            c.Open()
            ' Equipment 900 and a schedule item with id 5000, belonging to schedule 1, are
            ' inserted before the screen opens. The equipment list then includes 900, and an id
            ' higher than the new item's already exists.
            For Each sql As String In {"insert into equipamentos (id, codigo, descricao) values (900, '900', 'CATRACA')",
                                       "insert into horarios_itens (id, horario_id, inicio, fim, seg, ter, qua, qui, sex, sab, dom, fer, ciclo, t_minimo_fora_faixa, t_minimo_sentido) values (5000, 1, '08:00', '09:00', 1, 1, 1, 1, 1, 1, 1, 1, 0, 0, 0)"}
                Using cmd As New FirebirdSql.Data.FirebirdClient.FbCommand(sql, c)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        Dim tela As New Galnelia.AcademiaWinforms.frmHORARIO_DADOS
        BancoSessao.AbreNaJanelaPrincipal(s, tela)
        BancoSessao.Clica(tela, "btnADICIONAR")
        tela.Controls.Find("mskINICIO", True)(0).Text = "08:00"
        tela.Controls.Find("mskFIM", True)(0).Text = "12:00"
        ' Checks the first equipment listed. The later check expects 900 to be the one linked.
        CType(tela.Controls.Find("lstITENS_EQUIPAMENTOS", True)(0), Windows.Forms.CheckedListBox).SetItemChecked(0, True)
        ' btnOK adds the 08:00–12:00 range to the schedule being edited, before the name is typed.
        BancoSessao.Clica(tela, "btnOK")
        tela.Controls.Find("txtNOME", True)(0).Text = " MANHA"
        ' The button is kept in a variable so its Enabled state can be read after the Concluir
        ' click.
        Dim concluir As Windows.Forms.Control = tela.Controls.Find("btnCONCLUIR", True)(0)
        BancoSessao.FechandoCaixas(Sub() BancoSessao.Clica(tela, "btnCONCLUIR"))
        ' Whatever the outcome, Concluir can be pressed again.
        Assert.True(concluir.Enabled)
        tela.Close()
        ' Finds the new schedule by the name without the leading space, then takes its highest
        ' item id. DBNull here would mean no range was stored.
        Dim item As Object = b.Valor("select max(id) from horarios_itens where horario_id = (select id from horarios where nome = 'MANHA')")
        Assert.False(IsDBNull(item))
        ' The stored range is linked to equipment 900.
        Assert.Equal(900, CInt(b.Valor("select equipamento_id from horarios_itens_equips where horario_item_id = " & CInt(item))))
        ' Item 5000, the higher id of another schedule, received no equipment link. The link went
        ' to the new schedule's own item.
        Assert.Equal(0, CInt(b.Valor("select count(*) from horarios_itens_equips where horario_item_id = 5000")))
    End Sub

    <Fact>
    Public Sub RespostasAdicionaisRecusadasNaoApagamAsGuardadas()
        ' Respostas adicionais of a person: one answer changed to spaces only is refused, and the stored answers stay.
        Call New PerguntasAdicionais(s).IncluirPadroes()
        Dim pessoa As Integer = NovaPessoa("HELIO RESPOSTAS", "889")
        Dim perguntas As DataTable = New Consultas(s).RetornaTabela("select id from perguntas_adicionais order by grupo, ordem", 0, False)
        ' The first two questions by group and order receive the answers 80 and 18.
        Dim q1 As Integer = CInt(perguntas.Rows(0)(0)), q2 As Integer = CInt(perguntas.Rows(1)(0))
        Dim r As New PessoasRespostas(s)
        Assert.Equal(PessoasRespostas.ResultadoGravacaoResposta.OK, r.IncluirResposta(New PessoasRespostas.stuRESPOSTA With {.PessoaID = pessoa, .PerguntaID = q1, .Resposta = "80"}))
        Assert.Equal(PessoasRespostas.ResultadoGravacaoResposta.OK, r.IncluirResposta(New PessoasRespostas.stuRESPOSTA With {.PessoaID = pessoa, .PerguntaID = q2, .Resposta = "18"}))

        Dim tela As New Galnelia.AcademiaWinforms.frmRESPOSTASADICIONAIS
        BancoSessao.AbreNaJanelaPrincipal(s, tela)
        tela.Carrega_dados(pessoa)
        ' The answer boxes live in Panel1, each tagged with its question's id. Only the box for
        ' the second question is set to spaces.
        For Each c As Windows.Forms.Control In tela.Controls.Find("Panel1", True)(0).Controls
            If TypeOf c Is Windows.Forms.TextBox AndAlso c.Tag.ToString = q2.ToString Then c.Text = "  "
        Next
        BancoSessao.FechandoCaixas(Sub() BancoSessao.Clica(tela, "btnCONCLUIR"))
        tela.Close()
        ' Both stored answers keep 80 and 18, so the refused save neither cleared nor replaced
        ' them.
        Assert.Equal("80", b.Valor("select resposta from pessoas_respostas where pessoa_id = " & pessoa & " and pergunta_id = " & q1).ToString)
        Assert.Equal("18", b.Valor("select resposta from pessoas_respostas where pessoa_id = " & pessoa & " and pergunta_id = " & q2).ToString)
    End Sub
End Class
