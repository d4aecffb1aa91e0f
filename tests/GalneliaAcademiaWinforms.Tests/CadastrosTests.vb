Imports Galnelia.Academia
Imports Galnelia.Comum
Imports Xunit

''' <summary>A new database for each group of screens of the Cadastros menu, with the session of user 1.</summary>
Public Class BancoCadastros
    Inherits BancoSessao

    ''' <summary>
    ''' xUnit builds one BancoCadastros for each test class that declares IClassFixture(Of
    ''' BancoCadastros) and disposes it after that class's last test. BancoSessao creates the
    ''' database from the name "cadastros" and drops it in Dispose, so the tests of one class share
    ''' a database and their records must not clash: note the distinct identifiers 101, 102, 301,
    ''' 401 and 501 below.
    ''' </summary>
    Public Sub New()
        MyBase.New("cadastros")
    End Sub
End Class

''' <summary>Cadastros > Empresas, Pessoas, Classificações, Estados Civis, Turmas, Feriados, Veículos, Exercícios, Filtros.</summary>
Public Class CadastrosGeraisTestes
    Implements IClassFixture(Of BancoCadastros)

    ''' <summary>
    ''' The fixture's session, shared by every test of the class. A test that changes DadosUsuario
    ''' must put user 1 back as administrator before it ends, as the Finally blocks below do.
    ''' </summary>
    Private ReadOnly s As Sessao
    ''' <summary>
    ''' Kept for Valor, which reads the first column of the first row of a query and throws when the
    ''' query returns no row.
    ''' </summary>
    Private ReadOnly b As BancoCadastros

    ''' <summary>
    ''' xUnit passes the class's single fixture instance here, the same one for each test of the
    ''' class.
    ''' </summary>
    Public Sub New(ByVal banco As BancoCadastros)
        b = banco
        s = banco.Sessao
    End Sub

    <Fact>
    Public Sub CadastroDeEmpresas()
        Dim e As New Empresas(s)
        Dim d As New Empresas.stuEMPRESA With {.Nome = "ACADEMIA NORTE", .CNPJ = "11.111.111/0001-11", .Cidade = "Campinas"}
        Assert.Equal(Empresas.ResultadoGravacaoEmpresa.OK, e.IncluirEmpresa(d))
        ' Only the name is given for the second company, with no CNPJ, and it is still accepted.
        Assert.Equal(Empresas.ResultadoGravacaoEmpresa.OK, e.IncluirEmpresa(New Empresas.stuEMPRESA With {.Nome = "ACADEMIA SUL"}))
        ' A name made only of spaces is refused as NomeVazio, so the check looks past the blanks.
        Assert.Equal(Empresas.ResultadoGravacaoEmpresa.NomeVazio, e.IncluirEmpresa(New Empresas.stuEMPRESA With {.Nome = "  "}))
        ' A new name carrying d's CNPJ is refused, so two companies can't share a CNPJ.
        Assert.Equal(Empresas.ResultadoGravacaoEmpresa.CNPJJaExistente, e.IncluirEmpresa(New Empresas.stuEMPRESA With {.Nome = "OUTRA", .CNPJ = d.CNPJ}))

        ' RetornaID looks a company up by name and returns 0 for a name that isn't stored, as the
        ' last assertion shows.
        Dim id As Integer = e.RetornaID("ACADEMIA NORTE")
        d.Cidade = "Santos"
        ' d still carries the CNPJ stored for this same company, yet the change is OK: the
        ' duplicate check does not count the record being changed.
        Assert.Equal(Empresas.ResultadoGravacaoEmpresa.OK, e.AlterarEmpresa(id, d, False))
        ' LocalizarEmpresa fills lida through its argument and returns True when the id exists.
        Dim lida As Empresas.stuEMPRESA = Nothing
        Assert.True(e.LocalizarEmpresa(id, lida))
        Assert.Equal("Santos", lida.Cidade)

        ' Company 1 is refused as EmpresaPrincipal, while a company added by the test is deleted
        ' freely.
        Assert.Equal(Empresas.ResultadoExclusaoEmpresa.EmpresaPrincipal, e.ExcluirEmpresa(1))
        Assert.Equal(Empresas.ResultadoExclusaoEmpresa.OK, e.ExcluirEmpresa(e.RetornaID("ACADEMIA SUL")))
        Assert.Equal(0, e.RetornaID("ACADEMIA SUL"))
    End Sub

    <Fact>
    Public Sub PessoasEEstadosCivis()
        Dim ec As New EstadosCivis(s)
        Assert.Equal(EstadosCivis.ResultadoGravacaoEstCivil.OK, ec.IncluirEstadoCivil(New EstadosCivis.stuESTADOCIVIL With {.Descricao = "CASADO"}))
        ' The lowercase "casado" is refused as a duplicate of "CASADO", so the description check
        ' ignores case.
        Assert.Equal(EstadosCivis.ResultadoGravacaoEstCivil.DescricaoJaExistente, ec.IncluirEstadoCivil(New EstadosCivis.stuESTADOCIVIL With {.Descricao = "casado"}))
        Dim civil As Integer = ec.RetornaID("CASADO")

        Dim p As New Pessoas(s)
        ' The ids of 1 for company, schedule, classification and level point to records the new
        ' database already holds; the marital status is the one just created.
        Dim d As New Pessoas.stuPESSOA With {.Nome = "ANA SILVA", .NIdentificador = "101", .EmpresaID = 1, .HorarioID = 1, .ClassificacaoID = 1, .NivelID = 1, .EstadoCivilID = civil}
        Assert.Equal(Pessoas.ResultadoGravacaoPessoa.OK, p.IncluirPessoa(d))
        d.Nome = "BRUNO LIMA" : d.NIdentificador = "102"
        Assert.Equal(Pessoas.ResultadoGravacaoPessoa.OK, p.IncluirPessoa(d))
        d.Nome = "OUTRO" : d.NIdentificador = "101"
        ' The identifier 101 again, under another name: refused, so the identifier is unique among
        ' people.
        Assert.Equal(Pessoas.ResultadoGravacaoPessoa.NIdentificadorJaExistenteEmNIdentificador, p.IncluirPessoa(d))
        d.Nome = ""
        ' d still holds the duplicate identifier 101, but the answer is NomeVazio: the empty name
        ' is checked before the identifier.
        Assert.Equal(Pessoas.ResultadoGravacaoPessoa.NomeVazio, p.IncluirPessoa(d))

        ' People are looked up by the field named in CamposPesquisa, here ANA's identifier 101.
        Dim id As Integer = p.RetornaID(Pessoas.CamposPesquisa.NIdentificador, "101")
        Dim lida As Pessoas.stuPESSOA = Nothing
        Assert.True(p.LocalizarPessoa(id, lida))
        lida.Nome = "ANA SOUZA"
        ' The person read back is saved under her own id with her own identifier and is accepted
        ' without a duplicate clash.
        Assert.Equal(Pessoas.ResultadoGravacaoPessoa.OK, p.AlterarPessoa(id, lida))
        Assert.Equal("ANA SOUZA", p.RetornaNome(id))

        ' the marital status is in use, the person list deletes people first
        Assert.Equal(EstadosCivis.ResultadoExclusaoEstCivil.RegistrosEmPessoas, ec.ExcluirEstadoCivil(civil))
        ' BRUNO is deleted; ANA still points at the marital status, which is why its deletion was
        ' refused just before.
        Assert.Equal(Pessoas.ResultadoExclusaoPessoa.OK, p.ExcluirPessoa(p.RetornaID(Pessoas.CamposPesquisa.NIdentificador, "102")))
        ' After the delete, the lookup by identifier returns 0.
        Assert.Equal(0, p.RetornaID(Pessoas.CamposPesquisa.NIdentificador, "102"))
    End Sub

    <Fact>
    Public Sub PrimeirosServicosDeUmaPessoaGeramContas()
        Dim c As New Classificacoes(s)
        Assert.Equal(Classificacoes.ResultadoGravacaoClassif.OK, c.IncluirClassificacao(New Classificacoes.stuCLASSIF With {.Descricao = "MEMBROS"}))
        Dim p As New Pessoas(s)
        ' EstadoCivilID is passed as Integer.MinValue wherever this file gives a person no marital
        ' status.
        Assert.Equal(Pessoas.ResultadoGravacaoPessoa.OK, p.IncluirPessoa(New Pessoas.stuPESSOA With {.Nome = "CARLOS MEMBRO", .NIdentificador = "301", .EmpresaID = 1, .HorarioID = 1, .ClassificacaoID = c.RetornaID("MEMBROS"), .NivelID = 1, .EstadoCivilID = Integer.MinValue}))
        Dim id As Integer = p.RetornaID(Pessoas.CamposPesquisa.NIdentificador, "301")
        Dim ts As New TiposServicos(s)
        ts.IncluirTipoServico(New TiposServicos.stuTIPO_SERVICO With {.Descricao = "PLANOS"})
        Dim sv As New Servicos(s)
        ' The due day is today's day of the month, converted to a Byte, with an interval of 1 and
        ' a value of 90 that the bills are summed against at the end.
        Assert.Equal(Servicos.ResultadoGravacaoServico.OK, sv.IncluirServico(New Servicos.stuSERVICO With {.Descricao = "PILATES", .TipoServicoID = ts.RetornaID("PLANOS"), .Valor = 90, .DiaVencimento = CByte(Today.Day), .Intervalo = 1}))

        ' Pessoas > Serviços (frmPESSOA_DADOS.lnkSERVICOS) for a person with none yet: Incluir, the service, OK, Concluir.
        ' The screen reads its day-first start date in the culture of the program, run in Brazil.
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' pt-BR is set before the form is built, and the previous culture is put back once
        ' Concluir has run.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Dim tela As New Galnelia.AcademiaWinforms.frmPESSOA_SERVICOS
        BancoSessao.AbreNaJanelaPrincipal(s, tela)
        tela.InformaPessoa(id)
        ' Controls.Find with True searches every nested container and takes the first match.
        ' PerformClick on a Button fires Click only when the button can be selected, which needs
        ' the form shown, as AbreNaJanelaPrincipal leaves it.
        Dim clica = Sub(botao As String) CType(tela.Controls.Find(botao, True)(0), Windows.Forms.Button).PerformClick()
        clica("btnINCLUIR")
        ' Setting SelectedValue picks the combo item whose value equals the id of PILATES.
        CType(tela.Controls.Find("cboTIPO_SERVICO", True)(0), Windows.Forms.ComboBox).SelectedValue = sv.RetornaID("PILATES")
        clica("btnINC_VEI_OK")
        ' A message box (a refused save) is closed, so the test ends instead of waiting on it.
        BancoSessao.FechandoCaixas(Sub() clica("btnCONCLUIR"))
        Threading.Thread.CurrentThread.CurrentCulture = cultura
        ' The saved link between the person and her service carries the id of PILATES.
        Assert.Equal(sv.RetornaID("PILATES"), CInt(b.Valor("select servico_id from pessoas_servicos where pessoa_id = " & id)))
        ' The bills generated for the person add up to 90, the service's Valor.
        Assert.Equal(90D, CDec(b.Valor("select sum(valor) from contas_receber where pessoa_id = " & id)))
    End Sub

    <Fact>
    Public Sub FotoSalvaOndeAbreFotoLe()
        Dim p As New Pessoas(s)
        Assert.Equal(Pessoas.ResultadoGravacaoPessoa.OK, p.IncluirPessoa(New Pessoas.stuPESSOA With {.Nome = "DORA FOTO", .NIdentificador = "401", .EmpresaID = 1, .HorarioID = 1, .ClassificacaoID = 1, .NivelID = 1, .EstadoCivilID = Integer.MinValue}))
        Dim id As Integer = p.RetornaID(Pessoas.CamposPesquisa.NIdentificador, "401")
        ' frmPESSOA_DADOS saves a photo taken from a file with SalvaFoto; reopening reads it with AbreFoto
        Dim pasta As String = IO.Path.Combine(IO.Path.GetTempPath(), "fotos_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(pasta)
        ' SalvaFoto and AbreFoto are expected to find the folder through this PastaFotos setting
        ' of the session.
        s.SalvarConfig("PastaFotos", pasta)
        Using foto As New Drawing.Bitmap(40, 30)
            ' The blank bitmap is 40 by 30 and is saved under index 1, the same index AbreFoto is
            ' given next.
            p.SalvaFoto(id, 1, foto)
        End Using
        Dim lida As Drawing.Image = p.AbreFoto(id, 1)
        ' The folder is deleted before the asserts, which then look only at the image already
        ' loaded.
        IO.Directory.Delete(pasta, True)
        Assert.NotNull(lida)
        ' A width of 40 shows that the image read back is the one saved.
        Assert.Equal(40, lida.Width)
    End Sub

    <Fact>
    Public Sub HorarioDaFuncaoEscolhidoNaGradeESalvo()
        ' A role with code 1, which gives the Funções grid the row filled below as Rows(0).
        Assert.Equal(EquipamentosFuncoes.ResultadoGravacaoEquipFuncao.OK, New EquipamentosFuncoes(s).IncluirEquipFuncao(New EquipamentosFuncoes.stuEQUIPFUNCAO With {.Codigo = "1", .Descricao = "PORTARIA"}))
        Dim h As New Horarios(s)
        Assert.Equal(Horarios.ResultadoGravacaoHorario.OK, h.IncluirHorario(New Horarios.stuHORARIO With {.Nome = "NOTURNO"}))
        Dim p As New Pessoas(s)
        Assert.Equal(Pessoas.ResultadoGravacaoPessoa.OK, p.IncluirPessoa(New Pessoas.stuPESSOA With {.Nome = "EVA FUNCAO", .NIdentificador = "501", .EmpresaID = 1, .HorarioID = h.RetornaID("NOTURNO"), .ClassificacaoID = 1, .NivelID = 1, .EstadoCivilID = Integer.MinValue}))
        Dim id As Integer = p.RetornaID(Pessoas.CamposPesquisa.NIdentificador, "501")
        ' Pessoas > Alterar, the Funções link, a schedule picked in the role's combo, Concluir.
        ' The form reads modPRINCIPAL.DLLSessao as it is created.
        BancoSessao.DefineSessao(s)
        ' AbreNaJanelaPrincipal sets DLLSessao too, but only after this constructor has run, hence
        ' the DefineSessao call before it.
        Dim tela As New Galnelia.AcademiaWinforms.frmPESSOA_DADOS
        BancoSessao.AbreNaJanelaPrincipal(s, tela)
        ' Carrega_dados loads the person into the form, as Alterar does.
        tela.Carrega_dados(id)
        Dim f As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' Private handlers are reached by reflection with the flags for non-public instance
        ' methods; the link handler gets no sender and no event args.
        tela.GetType().GetMethod("lnkFUNCOES_HORARIOS_LinkClicked", f).Invoke(tela, {Nothing, Nothing})
        ' The schedule is given by its name, as the combo column shows it; the horario_id checked
        ' next proves the screen turns the name into the id of NOTURNO.
        CType(tela.Controls.Find("dgvFUNCOES_HORARIOS", True)(0), Windows.Forms.DataGridView).Rows(0).Cells("combo_horario").Value = "NOTURNO"
        tela.GetType().GetMethod("btnCONCLUIR_Click", f).Invoke(tela, {Nothing, EventArgs.Empty})
        Assert.Equal(h.RetornaID("NOTURNO"), CInt(b.Valor("select horario_id from pessoas_hor_funcoes where pessoa_id = " & id)))
    End Sub

    <Fact>
    Public Sub CadastroDeClassificacoes()
        Dim c As New Classificacoes(s)
        Assert.Equal(Classificacoes.ResultadoGravacaoClassif.OK, c.IncluirClassificacao(New Classificacoes.stuCLASSIF With {.Descricao = "ALUNOS"}))
        Assert.Equal(Classificacoes.ResultadoGravacaoClassif.OK, c.IncluirClassificacao(New Classificacoes.stuCLASSIF With {.Descricao = "PROFESSORES", .EstacionamentoVagasMaxima = 5}))
        Assert.Equal(Classificacoes.ResultadoGravacaoClassif.DescricaoJaExistente, c.IncluirClassificacao(New Classificacoes.stuCLASSIF With {.Descricao = "ALUNOS"}))
        Assert.Equal(Classificacoes.ResultadoGravacaoClassif.DescricaoVazia, c.IncluirClassificacao(New Classificacoes.stuCLASSIF With {.Descricao = ""}))

        Dim id As Integer = c.RetornaID("ALUNOS")
        ' The rename to ALUNOS ATIVOS also sets UsarUrna, which LocalizarClassificacao must read
        ' back as True.
        Assert.Equal(Classificacoes.ResultadoGravacaoClassif.OK, c.AlterarClassificacao(id, New Classificacoes.stuCLASSIF With {.Descricao = "ALUNOS ATIVOS", .UsarUrna = True}))
        Dim lida As Classificacoes.stuCLASSIF = Nothing
        Assert.True(c.LocalizarClassificacao(id, lida))
        Assert.True(lida.UsarUrna)

        ' Classification 1 is refused as ClassificacaoVisitante, while PROFESSORES, used by no
        ' person, is deleted.
        Assert.Equal(Classificacoes.ResultadoExclusaoClassif.ClassificacaoVisitante, c.ExcluirClassificacao(1))
        Assert.Equal(Classificacoes.ResultadoExclusaoClassif.OK, c.ExcluirClassificacao(c.RetornaID("PROFESSORES")))
    End Sub

    <Fact>
    Public Sub TurmasFeriadosVeiculos()
        Dim t As New Turmas(s)
        Assert.Equal(Turmas.ResultadoGravacaoTurma.OK, t.IncluirTurma(New Turmas.stuTURMA With {.Nome = "NATACAO", .QuantidadeMaxima = 10}))
        ' QuantidadeMaxima is left at 0 and a maximum of 0 or less is refused, while NATACAO
        ' passed with 10.
        Assert.Equal(Turmas.ResultadoGravacaoTurma.QuantidadeMaximaMenorIgualZero, t.IncluirTurma(New Turmas.stuTURMA With {.Nome = "PILATES"}))
        Dim turma As Integer = t.RetornaID("NATACAO")
        Assert.Equal(Turmas.ResultadoGravacaoTurma.OK, t.AlterarTurma(turma, New Turmas.stuTURMA With {.Nome = "NATACAO INFANTIL", .QuantidadeMaxima = 12}))
        Assert.Equal(Turmas.ResultadoExclusaoTurma.OK, t.ExcluirTurma(turma))

        Dim f As New Feriados(s)
        ' VB date literals are month/day/year whatever the culture, so #12/25/2030# is 25 December
        ' 2030.
        Assert.Equal(Feriados.ResultadoGravacaoFeriado.OK, f.IncluirFeriado(New Feriados.stuFERIADO With {.Data = #12/25/2030#, .Descricao = "NATAL"}))
        ' A second holiday on the same date is refused whatever its description.
        Assert.Equal(Feriados.ResultadoGravacaoFeriado.DataJaExistente, f.IncluirFeriado(New Feriados.stuFERIADO With {.Data = #12/25/2030#, .Descricao = "OUTRO"}))
        Assert.True(f.EFeriado(#12/25/2030#))
        ' RetornaID finds the holiday by its date.
        Assert.Equal(Feriados.ResultadoExclusaoFeriado.OK, f.ExcluirFeriado(f.RetornaID(#12/25/2030#)))

        Dim v As New Veiculos(s)
        Assert.Equal(Veiculos.ResultadoGravacaoVeiculo.OK, v.IncluirVeiculo(New Veiculos.stuVEICULO With {.Placa = "ABC1234", .Marca = "FIAT"}))
        ' A plate already saved is refused even with no brand given.
        Assert.Equal(Veiculos.ResultadoGravacaoVeiculo.PlacaJaExistente, v.IncluirVeiculo(New Veiculos.stuVEICULO With {.Placa = "ABC1234"}))
        Assert.Equal(Veiculos.ResultadoGravacaoVeiculo.PlacaVazia, v.IncluirVeiculo(New Veiculos.stuVEICULO With {.Placa = ""}))
        Dim veiculo As Integer = v.RetornaID("ABC1234")
        ' The change keeps the vehicle's own plate ABC1234 and is OK, so the plate check does not
        ' count the vehicle being changed.
        Assert.Equal(Veiculos.ResultadoGravacaoVeiculo.OK, v.AlterarVeiculo(veiculo, New Veiculos.stuVEICULO With {.Placa = "ABC1234", .Marca = "FORD"}))
        Assert.Equal(Veiculos.ResultadoExclusaoVeiculo.OK, v.ExcluirVeiculo(veiculo))
    End Sub

    <Fact>
    Public Sub ExerciciosEFiltros()
        Dim ex As New Exercicios(s)
        Dim d As New Exercicios.stExercicio With {.Nome = "SUPINO", .Midia = New List(Of Exercicios.stMidia), .ListaExcluir = New List(Of Integer)}
        ' The second call with the same d finds SUPINO already saved and answers NomeJaExiste.
        Assert.Equal(Exercicios.ResultadoGravacaoExercicio.OK, ex.IncluirExercicio(d))
        Assert.Equal(Exercicios.ResultadoGravacaoExercicio.NomeJaExiste, ex.IncluirExercicio(d))
        Dim id As Integer = ex.RetornaId("SUPINO")
        d.Nome = "SUPINO RETO"
        Assert.Equal(Exercicios.ResultadoGravacaoExercicio.OK, ex.AlterarExercicio(id, d))
        Assert.Equal(Exercicios.ResultadoExclusaoExercicio.OK, ex.ExcluirExercicio(id))

        Dim f1 As New Filtro1(s)
        Assert.Equal(Filtro1.ResultadoGravacaoFiltro1.OK, f1.IncluirFiltro1(New Filtro1.stuFILTRO1 With {.Descricao = "MANHA"}))
        Assert.Equal(Filtro1.ResultadoGravacaoFiltro1.DescricaoJaExistente, f1.IncluirFiltro1(New Filtro1.stuFILTRO1 With {.Descricao = "MANHA"}))
        Assert.Equal(Filtro1.ResultadoExclusaoFiltro1.OK, f1.ExcluirFiltro1(f1.RetornaID("MANHA")))
        Dim f5 As New Filtro5(s)
        Assert.Equal(Filtro5.ResultadoGravacaoFiltro5.DescricaoVazia, f5.IncluirFiltro5(New Filtro5.stuFILTRO5 With {.Descricao = ""}))
    End Sub

    <Fact>
    Public Sub ExercicioAbertoParaEditar()
        Dim foto() As Byte
        ' An 8 by 8 PNG encoded in memory; its bytes are both the stored old photo and the content
        ' of the new file written later.
        Using bmp As New Drawing.Bitmap(8, 8), ms As New IO.MemoryStream()
            bmp.Save(ms, Drawing.Imaging.ImageFormat.Png)
            foto = ms.ToArray()
        End Using
        Dim ex As New Exercicios(s)
        ' Two media in order 1 and 2, a photo and a three-byte video, both marked Incluir so that
        ' IncluirExercicio stores them.
        Dim midia As New List(Of Exercicios.stMidia) From {New Exercicios.stMidia With {.Nome = "antiga.png", .Dados = foto, .Ordem = 1, .Tipo = Exercicios.TipoMidia.Foto, .Acao = Exercicios.AcaoArquivo.Incluir},
                                                           New Exercicios.stMidia With {.Nome = "aula.avi", .Dados = {1, 2, 3}, .Ordem = 2, .Tipo = Exercicios.TipoMidia.Video, .Acao = Exercicios.AcaoArquivo.Incluir}}
        Assert.Equal(Exercicios.ResultadoGravacaoExercicio.OK, ex.IncluirExercicio(New Exercicios.stExercicio With {.Nome = "REMADA", .Midia = midia, .ListaExcluir = New List(Of Integer)}))
        Dim id As Integer = ex.RetornaId("REMADA")
        Dim f As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

        ' Cadastros > Exercícios, Alterar: a user barred from changing exercises (not from adding them) gets no Concluir.
        Dim r As New RestricoesCadastros(s)
        ' The restriction covers only the Alterar action of the Exercícios screen, for user 2.
        r.IncluirRestricao(2, RestricoesCadastros.TiposTelasCadastro.Exercicios, RestricoesCadastros.TiposAcao.Alterar)
        ' The session now belongs to user 2, not an administrator, so the restriction applies when
        ' the screen loads the exercise.
        s.DadosUsuario = New Usuarios.stuUSUARIOS With {.ID = 2}
        Try
            Dim restrita As New Galnelia.AcademiaWinforms.frmEXERCICIOS_DADOS
            BancoSessao.AbreNaJanelaPrincipal(s, restrita)
            restrita.CarregaDados(id)
            Assert.False(restrita.Controls.Find("btnCONCLUIR", True)(0).Enabled)
            restrita.Close()
        Finally
            ' The Finally restores user 1 as administrator and removes user 2's restrictions,
            ' because the fixture's session and database serve the other tests of the class.
            s.DadosUsuario = New Usuarios.stuUSUARIOS With {.ID = 1, .Administrador = True}
            r.ExcluirRestricoes(2)
        End Try

        ' The same screen for a user free to change it: a new photo added, the old one removed (Sim), Concluir.
        Dim arquivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "nova_" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".png")
        IO.File.WriteAllBytes(arquivo, foto)
        Dim tela As New Galnelia.AcademiaWinforms.frmEXERCICIOS_DADOS
        BancoSessao.AbreNaJanelaPrincipal(s, tela)
        tela.CarregaDados(id)
        ' AdicionaArquivo is private and takes the file names and the media type, as the add
        ' dialog passes them.
        tela.GetType().GetMethod("AdicionaArquivo", f).Invoke(tela, {New String() {arquivo}, Exercicios.TipoMidia.Foto})
        ' Item 0 is taken as the old photo: after the save the only tipo 0 row holds the new file.
        CType(tela.Controls.Find("lstIMAGENS", True)(0), Windows.Forms.ListView).Items(0).Selected = True
        ' A WinForms Timer ticks on the UI thread, which the confirmation box's modal loop keeps
        ' pumping; setting DialogResult on a modal form closes it with that answer, here Yes.
        Using sim As New Windows.Forms.Timer With {.Interval = 500, .Enabled = True}
            AddHandler sim.Tick, Sub()
                                     Dim caixa As Windows.Forms.Form = Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).LastOrDefault(Function(x) x.Modal)
                                     If caixa IsNot Nothing Then caixa.DialogResult = Windows.Forms.DialogResult.Yes
                                 End Sub
            ' btnREM_Click opens the confirmation and returns only after the timer has answered
            ' it.
            tela.GetType().GetMethod("btnREM_Click", f).Invoke(tela, {Nothing, EventArgs.Empty})
        End Using
        CType(tela.Controls.Find("btnCONCLUIR", True)(0), Windows.Forms.Button).PerformClick()
        IO.File.Delete(arquivo)
        ' The only tipo 0 row must carry the new file's name; Valor takes the first row, so a
        ' leftover old photo row could make this fail.
        Assert.Equal(IO.Path.GetFileName(arquivo), b.Valor("select nome from exercicios_arquivos where tipo = 0 and exercicio_id = " & id).ToString)
        ' The video, now first, keeps its bytes.
        Assert.Equal(1, CInt(b.Valor("select count(*) from exercicios_arquivos where ordem = 1 and arquivo is not null and nome = 'aula.avi' and exercicio_id = " & id)))
    End Sub

    <Fact>
    Public Sub ExercicioComFotoEDescricaoLongaEGravado()
        ' Cadastros > Exercícios, Incluir: a description of 300 characters (the box takes 1024), a photo, Concluir.
        Dim arquivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "longa_" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".png")
        Using bmp As New Drawing.Bitmap(8, 8)
            ' The photo is written to disk as PNG, because AdicionaArquivo reads photos from
            ' files.
            bmp.Save(arquivo, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim tela As New Galnelia.AcademiaWinforms.frmEXERCICIOS_DADOS
        BancoSessao.AbreNaJanelaPrincipal(s, tela)
        tela.Controls.Find("txtNOME", True)(0).Text = "AGACHAMENTO"
        ' 300 x characters; the final query checks that exactly this length was stored.
        tela.Controls.Find("txtDESCRICAO", True)(0).Text = New String("x"c, 300)
        ' Adicionar, Foto, OK: the list the OK button makes before its file dialog, then the file picked in it.
        Dim f As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        tela.GetType().GetField("_arquivos", f).SetValue(tela, New List(Of Exercicios.stMidia))
        tela.GetType().GetMethod("AdicionaArquivo", f).Invoke(tela, {New String() {arquivo}, Exercicios.TipoMidia.Foto})
        ' The photo was read and let go, so it can be changed meanwhile.
        IO.File.Open(arquivo, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None).Dispose()
        ' Clica calls btnCONCLUIR_Click directly, so Concluir runs without PerformClick's check
        ' that the button can be selected.
        BancoSessao.Clica(tela, "btnCONCLUIR")
        IO.File.Delete(arquivo)
        ' IsDisposed shows that the screen closed itself after Concluir.
        Assert.True(tela.IsDisposed)
        ' The join counts exercises that have at least one file and a 300-character description,
        ' so 1 means the description was kept whole and the photo saved with it.
        Assert.Equal(1, CInt(b.Valor("select count(*) from exercicios e join exercicios_arquivos a on a.exercicio_id = e.id where char_length(e.descricao) = 300")))
    End Sub

    <Fact>
    Public Sub ItemDaFichaRemovidoDepoisDeReordenar()
        ' No Midia or ListaExcluir lists are given here, and the insert is still expected to be
        ' OK.
        Assert.Equal(Exercicios.ResultadoGravacaoExercicio.OK, New Exercicios(s).IncluirExercicio(New Exercicios.stExercicio With {.Nome = "ROSCA"}))
        ' Pessoas > Ficha de treino, Incluir: three warm-up items, the third moved up, then the first removed.
        BancoSessao.DefineSessao(s)
        Dim tela As New Galnelia.AcademiaWinforms.frmFICHA_TREINO_DADOS
        BancoSessao.AbreNaJanelaPrincipal(s, tela)
        Dim grade As Windows.Forms.DataGridView = CType(tela.Controls.Find("dgvGRADEPRE", True)(0), Windows.Forms.DataGridView)
        ' Each pass adds a warm-up item, with series 1, 2 and 3 in turn, leaving the grid as 1, 2,
        ' 3.
        For Each serie As String In {"1", "2", "3"}
            BancoSessao.Clica(tela, "btnADICIONARPRE")
            tela.Controls.Find("txtSERIE", True)(0).Text = serie
            BancoSessao.Clica(tela, "btnExercicioOk")
        Next
        ' Clearing first leaves exactly one selected row for the button to act on.
        grade.ClearSelection()
        ' Row 2 holds series 3; moving it up gives 1, 3, 2.
        grade.Rows(2).Selected = True
        BancoSessao.Clica(tela, "btnSUBIRORDEMPRE")
        grade.ClearSelection()
        ' Row 0 holds series 1; removing it leaves 3, 2, which the assertion reads from the serie
        ' cells.
        grade.Rows(0).Selected = True
        BancoSessao.Clica(tela, "btnREMOVERPRE")
        Assert.Equal({"3", "2"}, grade.Rows.Cast(Of Windows.Forms.DataGridViewRow).Select(Function(r) r.Cells("serie").Value.ToString))
        tela.Close()
    End Sub

    <Fact>
    Public Sub SenhaRecusadaAbreOTipoDaSenha()
        ' Cadastros > Usuários, Incluir: the registration (Cadastramento) password holds characters the save refuses.
        BancoSessao.DefineSessao(s)
        Dim tela As New Galnelia.AcademiaWinforms.frmUSUARIOS_DADOS
        BancoSessao.AbreNaJanelaPrincipal(s, tela)
        ' xDADOS is a public field of the form, and the two passwords are set on it directly.
        tela.xDADOS.SenhaEntrada = "entra"
        ' The registration password cad--1 is the one the save refuses, while the entry password
        ' entra passes.
        tela.xDADOS.SenhaCadastro = "cad--1"
        tela.Controls.Find("txtNOME", True)(0).Text = "OPERADOR SENHAS"
        BancoSessao.FechandoCaixas(Sub() CType(tela.Controls.Find("btnCONCLUIR", True)(0), Windows.Forms.Button).PerformClick())
        ' After the refusal the password-type combo shows Cadastramento, the type whose password
        ' was refused.
        Assert.Equal("Cadastramento", CType(tela.Controls.Find("cboTIPO_SENHA", True)(0), Windows.Forms.ComboBox).Text)
        tela.Close()
    End Sub
End Class

''' <summary>Cadastros > Controle de Acesso: Horários, Níveis, Liberações Extras, Bloqueios Extras, Ambientes.</summary>
Public Class ControleAcessoTestes
    Implements IClassFixture(Of BancoCadastros)

    Private ReadOnly s As Sessao

    Public Sub New(ByVal banco As BancoCadastros)
        s = banco.Sessao
    End Sub

    <Fact>
    Public Sub HorariosENiveis()
        Dim h As New Horarios(s)
        Assert.Equal(Horarios.ResultadoGravacaoHorario.OK, h.IncluirHorario(New Horarios.stuHORARIO With {.Nome = "COMERCIAL"}))
        ' COMERCIAL a second time is refused as NomeJaExistente.
        Assert.Equal(Horarios.ResultadoGravacaoHorario.NomeJaExistente, h.IncluirHorario(New Horarios.stuHORARIO With {.Nome = "COMERCIAL"}))
        Dim horario As Integer = h.RetornaID("COMERCIAL")

        Dim n As New Niveis(s)
        Assert.Equal(Niveis.ResultadoGravacaoNivelDeAcesso.OK, n.IncluirNivelDeAcesso(New Niveis.stuNIVEL With {.Descricao = "PORTARIA"}))
        Assert.Equal(Niveis.ResultadoGravacaoNivelDeAcesso.DescricaoVazio, n.IncluirNivelDeAcesso(New Niveis.stuNIVEL With {.Descricao = ""}))
        Dim nivel As Integer = n.RetornaID("PORTARIA")
        ' The change renames the level and sets UsarRota; RetornaDescricao reads the new name
        ' back.
        Assert.Equal(Niveis.ResultadoGravacaoNivelDeAcesso.OK, n.AlterarNivelDeAcesso(nivel, New Niveis.stuNIVEL With {.Descricao = "PORTARIA 2", .UsarRota = True}))
        Assert.Equal("PORTARIA 2", n.RetornaDescricao(nivel))

        ' frmNIVEL_DADOS saves one item per device that is not blocked
        Dim itens As New NiveisItens(s)
        Dim equipamento As Integer = 1
        ' One item ties the level to equipment 1 and the schedule, which puts the schedule in use
        ' by a level.
        Assert.Equal(NiveisItens.ResultadoGravacaoItensNivelDeAcesso.OK, itens.IncluirItemNivel(New NiveisItens.stuNIVEISITENS With {.NivelID = nivel, .EquipamentoID = equipamento, .HorarioID = horario}))
        ' The schedule can't be deleted while a level item uses it.
        Assert.Equal(Horarios.ResultadoExclusaoHorario.RegistrosEmNiveisDeAcesso, h.ExcluirHorario(horario))
        Assert.Equal(Niveis.ResultadoExclusaoNivelDeAcesso.OK, n.ExcluirNivelDeAcesso(nivel))
        ' Once the level is deleted the schedule is free, so deleting a level also clears its
        ' items.
        Assert.Equal(Horarios.ResultadoExclusaoHorario.OK, h.ExcluirHorario(horario))
    End Sub

    <Fact>
    Public Sub LiberacoesEBloqueiosExtras()
        Dim l As New LiberacoesExtras(s)
        ' #1/10/2031# is 10 January 2031 (month first in VB literals), up to 12 January, from
        ' 08:00 to 18:00.
        Dim d As New LiberacoesExtras.stuLIBEXTRA With {.PessoaID = 1, .DataInicio = #1/10/2031#, .DataFim = #1/12/2031#, .HoraInicio = "08:00", .HoraFim = "18:00"}
        Assert.Equal(LiberacoesExtras.ResultadoGravacaoLibExtras.OK, l.IncluirLiberacaoExtra(d))
        ' An end of 1 January, before the 10 January start, is refused.
        d.DataFim = #1/1/2031#
        Assert.Equal(LiberacoesExtras.ResultadoGravacaoLibExtras.DataInicioMaiorFinal, l.IncluirLiberacaoExtra(d))
        ' RetornaID finds the liberation by person and start date.
        Dim liberacao As Integer = l.RetornaID(1, #1/10/2031#)
        Assert.Equal(LiberacoesExtras.ResultadoExclusaoLibExtras.OK, l.ExcluirLiberacaoExtra(liberacao))

        Dim bq As New BloqueiosExtras(s)
        Dim bd As New BloqueiosExtras.stuBLOQEXTRAS With {.PessoaID = 1, .DataInicio = #2/1/2031#, .DataFim = #2/2/2031#, .HoraInicio = "00:00", .HoraFim = "23:59", .Obs = "PENDENCIA", .MsgDisplay = "PROCURE A RECEPCAO"}
        Assert.Equal(BloqueiosExtras.ResultadoGravacaoBloqueioExtra.OK, bq.IncluirBloqueioExtra(bd))
        ' The same dates as the saved block but an empty display message, refused as
        ' MsgDisplayVazia.
        bd.MsgDisplay = ""
        Assert.Equal(BloqueiosExtras.ResultadoGravacaoBloqueioExtra.MsgDisplayVazia, bq.IncluirBloqueioExtra(bd))
        ' RetornaUltimoID returns the block just saved, since the second insert was refused.
        Assert.Equal(BloqueiosExtras.ResultadoExclusaoBloqueioExtra.OK, bq.ExcluirBloqueioExtra(bq.RetornaUltimoID()))
    End Sub

    <Fact>
    Public Sub GrupoDeLiberacoesRecusadoMantemAsLiberacoes()
        Dim p As New Pessoas(s)
        Assert.Equal(Pessoas.ResultadoGravacaoPessoa.OK, p.IncluirPessoa(New Pessoas.stuPESSOA With {.Nome = "ELISA GRUPO", .NIdentificador = "501", .EmpresaID = 1, .HorarioID = 1, .ClassificacaoID = 1, .NivelID = 1, .EstadoCivilID = Integer.MinValue}))
        Dim pessoa As Integer = p.RetornaID(Pessoas.CamposPesquisa.NIdentificador, "501")
        Dim g As New LiberacoesExtrasGrupo(s)
        Assert.Equal(LiberacoesExtrasGrupo.ResultadoGravacaoGrupoLibExtra.OK, g.IncluirGrupoLibExtra(New LiberacoesExtrasGrupo.stuLIBEXTRAGRUPO With {.Descricao = "FERIAS"}))
        Dim grupo As Integer = g.RetornaID("FERIAS")
        ' The liberation is tied to the group by GrupoExtraID and runs from 10 to 12 January 2031.
        Assert.Equal(LiberacoesExtras.ResultadoGravacaoLibExtras.OK, New LiberacoesExtras(s).IncluirLiberacaoExtra(New LiberacoesExtras.stuLIBEXTRA With {.PessoaID = pessoa, .DataInicio = #1/10/2031#, .DataFim = #1/12/2031#, .HoraInicio = "08:00", .HoraFim = "18:00", .GrupoExtraID = grupo}))

        ' Cadastros > Liberações Extras, the group opened for editing, an end date before the start date, Concluir.
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Dim tela As New Galnelia.AcademiaWinforms.frmLIBERACAOEXTRA_DADOS
        BancoSessao.AbreNaJanelaPrincipal(s, tela)
        tela.Carrega_dados(grupo)
        ' Under pt-BR the mask reads 01/01/2030 as 1 January 2030, before the 10 January 2031
        ' start of the group's liberation.
        CType(tela.Controls.Find("mskDATA_FIM", True)(0), Windows.Forms.MaskedTextBox).Text = "01/01/2030"
        ' The refusal's message box is closed, so the test ends instead of waiting on it.
        BancoSessao.FechandoCaixas(Sub() CType(tela.Controls.Find("btnCONCLUIR", True)(0), Windows.Forms.Button).PerformClick())
        Threading.Thread.CurrentThread.CurrentCulture = cultura
        ' The group still has its single liberation, so the refused save leaves the stored ones in
        ' place.
        Assert.Equal(1, CInt(New Consultas(s).RetornaTabela("select count(*) from liberacoes_extras where grupo_extra_id = " & grupo, 0, False).Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub BloqueioDeGrupoNaoSeAlteraPelaPessoa()
        Assert.Equal(BloqueiosExtrasGrupo.ResultadoGravacaoGrupoBloqueioExtra.OK, New BloqueiosExtrasGrupo(s).IncluirGrupoBloqueioExtra(New BloqueiosExtrasGrupo.stuBLOQEXTRASGRUPO With {.Descricao = "INADIMPLENTES"}))
        ' A second BloqueiosExtrasGrupo instance finds the group just saved by its description.
        Dim grupo As Integer = New BloqueiosExtrasGrupo(s).RetornaID("INADIMPLENTES")
        Dim bq As New BloqueiosExtras(s)
        ' The block belongs to the group through GrupoBloqueioID, which is what makes the screen
        ' treat it as a group block.
        Assert.Equal(BloqueiosExtras.ResultadoGravacaoBloqueioExtra.OK, bq.IncluirBloqueioExtra(New BloqueiosExtras.stuBLOQEXTRAS With {.PessoaID = 1, .DataInicio = #3/1/2031#, .DataFim = #3/2/2031#, .HoraInicio = "00:00", .HoraFim = "23:59", .Obs = "GRUPO", .MsgDisplay = "PROCURE A RECEPCAO", .GrupoBloqueioID = grupo}))
        Dim id As Integer = bq.RetornaUltimoID()

        ' Pessoas > Bloqueios Extras, Alterar on a block of a group: the screen says so and offers no Concluir.
        Dim tela As New Galnelia.AcademiaWinforms.frmBLOQUEIOEXTRA_ESPECIFICA_DADOS
        BancoSessao.AbreNaJanelaPrincipal(s, tela)
        ' CarregaDados runs inside FechandoCaixas because the notice it shows is modal.
        BancoSessao.FechandoCaixas(Sub() tela.CarregaDados(id))
        Assert.False(tela.Controls.Find("btnCONCLUIR", True)(0).Enabled)
        tela.Close()
    End Sub

    <Fact>
    Public Sub CadastroDeAmbientes()
        Dim a As New Ambientes(s)
        Assert.Equal(Ambientes.ResultadoGravacaoAmbientes.OK, a.IncluirAmbiente(New Ambientes.stuAMBIENTE With {.Descricao = "PISCINA", .LotacaoMaxima = 30}))
        ' A current count of 6 above a maximum of 5 is refused as QuantidadeMaiorLotacao.
        Assert.Equal(Ambientes.ResultadoGravacaoAmbientes.QuantidadeMaiorLotacao, a.IncluirAmbiente(New Ambientes.stuAMBIENTE With {.Descricao = "SAUNA", .LotacaoMaxima = 5, .QuantidadeAtual = 6}))
        Dim id As Integer = a.RetornaID("PISCINA")
        ' Raising the maximum of PISCINA from 30 to 40 is accepted.
        Assert.Equal(Ambientes.ResultadoGravacaoAmbientes.OK, a.AlterarAmbiente(id, New Ambientes.stuAMBIENTE With {.Descricao = "PISCINA", .LotacaoMaxima = 40}))
        Assert.Equal(Ambientes.ResultadoExclusaoAmbientes.OK, a.ExcluirAmbiente(id))
    End Sub
End Class

''' <summary>Cadastros > Financeiro: Serviços, Tipos de Serviços, Bancos, Contas Correntes, Produtos, Tipos de Produtos.</summary>
Public Class FinanceiroCadastrosTestes
    Implements IClassFixture(Of BancoCadastros)

    Private ReadOnly s As Sessao

    Public Sub New(ByVal banco As BancoCadastros)
        s = banco.Sessao
    End Sub

    <Fact>
    Public Sub ServicosETiposDeServicos()
        Dim ts As New TiposServicos(s)
        Assert.Equal(TiposServicos.ResultadoGravacaoTipoServico.OK, ts.IncluirTipoServico(New TiposServicos.stuTIPO_SERVICO With {.Descricao = "MENSALIDADE"}))
        ' Mensalidade differs only in case from MENSALIDADE and is refused, so the check ignores
        ' case.
        Assert.Equal(TiposServicos.ResultadoGravacaoTipoServico.DescricaoJaExiste, ts.IncluirTipoServico(New TiposServicos.stuTIPO_SERVICO With {.Descricao = "Mensalidade"}))
        Dim tipo As Integer = ts.RetornaID("MENSALIDADE")

        Dim sv As New Servicos(s)
        Dim d As New Servicos.stuSERVICO With {.Descricao = "MUSCULACAO", .TipoServicoID = tipo, .Valor = 120, .DiaVencimento = 10, .Intervalo = 1}
        Assert.Equal(Servicos.ResultadoGravacaoServico.OK, sv.IncluirServico(d))
        ' The same d a second time: MUSCULACAO is already taken.
        Assert.Equal(Servicos.ResultadoGravacaoServico.DescricaoJaExiste, sv.IncluirServico(d))
        d.Descricao = "AVULSO" : d.DiaVencimento = 0
        ' A due day of 0 is refused for AVULSO.
        Assert.Equal(Servicos.ResultadoGravacaoServico.DiaVenctoInvalido, sv.IncluirServico(d))
        d.Geracao = Servicos.TipoGeracao.Manual
        ' With Geracao set to Manual the same day 0 is accepted, so the due day is not checked for
        ' manual generation.
        Assert.Equal(Servicos.ResultadoGravacaoServico.OK, sv.IncluirServico(d))

        Dim id As Integer = sv.RetornaID("MUSCULACAO")
        ' d is reset to Nothing so the values checked below can only come from LocalizarServico.
        d = Nothing
        Assert.True(sv.LocalizarServico(id, d))
        d.Valor = 150 : d.IgnorarDom = True
        Assert.Equal(Servicos.ResultadoGravacaoServico.OK, sv.AlterarServico(id, d))
        Assert.True(sv.LocalizarServico(id, d))
        ' Both the new value of 150 and IgnorarDom are read back after AlterarServico.
        Assert.Equal(150.0, d.Valor)
        Assert.True(d.IgnorarDom)

        ' The type is refused while services use it, and is deleted once MUSCULACAO and AVULSO are
        ' gone.
        Assert.Equal(TiposServicos.ResultadoExclusaoTipoServico.RegistrosEmServicos, ts.ExcluirTipoServico(tipo))
        Assert.Equal(Servicos.ResultadoExclusaoServico.OK, sv.ExcluirServico(id))
        Assert.Equal(Servicos.ResultadoExclusaoServico.OK, sv.ExcluirServico(sv.RetornaID("AVULSO")))
        Assert.Equal(TiposServicos.ResultadoExclusaoTipoServico.OK, ts.ExcluirTipoServico(tipo))
    End Sub

    <Fact>
    Public Sub BancosEContasCorrentes()
        Dim bc As New Bancos(s)
        Assert.Equal(Bancos.ResultadoGravacaoBanco.OK, bc.IncluirBanco(New Bancos.stuBANCO With {.Descricao = "BANCO UM", .Numero = "001"}))
        ' banco um matches BANCO UM when case is ignored and is refused.
        Assert.Equal(Bancos.ResultadoGravacaoBanco.DescricaoJaExiste, bc.IncluirBanco(New Bancos.stuBANCO With {.Descricao = "banco um"}))
        ' A description of one space is refused as DescricaoVazia.
        Assert.Equal(Bancos.ResultadoGravacaoBanco.DescricaoVazia, bc.IncluirBanco(New Bancos.stuBANCO With {.Descricao = " "}))
        Dim banco As Integer = bc.RetornaID("BANCO UM")
        Assert.Equal(Bancos.ResultadoGravacaoBanco.OK, bc.AlterarBanco(banco, New Bancos.stuBANCO With {.Descricao = "BANCO UM SA", .Numero = "001"}))

        Dim cc As New ContasCorrentes(s)
        Dim d As New ContasCorrentes.stuCONTA_CORRENTE With {.Descricao = "CONTA MOVIMENTO", .BancoID = banco, .Agencia = "1234", .AgenciaDigito = "5", .NumeroContaCorrente = "99887", .ContaCorrenteDigito = "1", .DataAbertura = Today}
        ' An account with only a description and an opening date, and no bank, is accepted.
        Assert.Equal(ContasCorrentes.ResultadoGravacaoContaCorrente.OK, cc.IncluirContaCorrente(New ContasCorrentes.stuCONTA_CORRENTE With {.Descricao = "CAIXA", .DataAbertura = Today}))
        Assert.Equal(ContasCorrentes.ResultadoGravacaoContaCorrente.OK, cc.IncluirContaCorrente(d))
        d.AgenciaDigito = ""
        ' d still has the description just saved, yet the answer the insert reports is
        ' AgenciaDigitoVazio.
        Assert.Equal(ContasCorrentes.ResultadoGravacaoContaCorrente.AgenciaDigitoVazio, cc.IncluirContaCorrente(d))
        Dim conta As Integer = cc.RetornaID("CONTA MOVIMENTO")

        ' The bank is refused while CONTA MOVIMENTO refers to it; CAIXA has no bank and does not
        ' count.
        Assert.Equal(Bancos.ResultadoExclusaoBanco.RegistrosEmContasCorrentes, bc.ExcluirBanco(banco))
        ' Account 1 is refused as the company's cash account.
        Assert.Equal(ContasCorrentes.ResultadoExclusaoContaCorrente.ImpossivelExcluirCaixaDaEmpresa, cc.ExcluirContaCorrente(1))
        Assert.Equal(ContasCorrentes.ResultadoExclusaoContaCorrente.OK, cc.ExcluirContaCorrente(conta))
        Assert.Equal(Bancos.ResultadoExclusaoBanco.OK, bc.ExcluirBanco(banco))
    End Sub

    <Fact>
    Public Sub ProdutosETiposDeProdutos()
        Dim tp As New TiposProdutos(s)
        Assert.Equal(TiposProdutos.ResultadoGravacaoTipoProduto.OK, tp.IncluirTipoProduto(New TiposProdutos.stuTIPO_PRODUTO With {.Descricao = "BEBIDAS"}))
        Assert.Equal(TiposProdutos.ResultadoGravacaoTipoProduto.DescricaoJaExiste, tp.IncluirTipoProduto(New TiposProdutos.stuTIPO_PRODUTO With {.Descricao = "BEBIDAS"}))
        Dim tipo As Integer = tp.RetornaID("BEBIDAS")

        Dim p As New Produtos(s)
        ' AGUA starts with a stock of 10.
        Assert.Equal(Produtos.ResultadoGravacaoProduto.OK, p.IncluirProduto(New Produtos.stuPRODUTO With {.Codigo = "A1", .Descricao = "AGUA", .TipoProdutoID = tipo, .Valor = 2.5, .EstoqueAtual = 10}))
        Assert.Equal(Produtos.ResultadoGravacaoProduto.CodigoJaExiste, p.IncluirProduto(New Produtos.stuPRODUTO With {.Codigo = "A1", .Descricao = "SUCO", .TipoProdutoID = tipo}))
        ' No TipoProdutoID is given, so it stays 0 and is refused as a type that doesn't exist.
        Assert.Equal(Produtos.ResultadoGravacaoProduto.TipoProdutoNaoExiste, p.IncluirProduto(New Produtos.stuPRODUTO With {.Codigo = "S1", .Descricao = "SUCO"}))
        Dim id As Integer = p.RetornaID("A1")
        ' This change gives no EstoqueAtual, yet the stock after the movement below is 6, so
        ' AlterarProduto leaves the stored stock of 10 as it was.
        Assert.Equal(Produtos.ResultadoGravacaoProduto.OK, p.AlterarProduto(id, New Produtos.stuPRODUTO With {.Codigo = "A1", .Descricao = "AGUA MINERAL", .TipoProdutoID = tipo, .Valor = 3}))

        ' frmCONTROLE_ESTOQUE: a movement that would leave the stock negative is refused
        Assert.Equal(Produtos.ResultadoAlteracaoQtdEstoque.EstoqueMenorQueZero, p.AlteraQuantidadeNoEstoque(id, -11))
        ' 10 − 11 = −1 was refused and left the stock at 10; 10 − 4 = 6 is accepted and stored.
        Assert.Equal(Produtos.ResultadoAlteracaoQtdEstoque.Ok, p.AlteraQuantidadeNoEstoque(id, -4))
        Dim lido As Produtos.stuPRODUTO = Nothing
        Assert.True(p.LocalizarProduto(id, lido))
        Assert.Equal(6.0, lido.EstoqueAtual)

        ' The type is refused while AGUA uses it; after the product is deleted the type is left in
        ' place.
        Assert.Equal(TiposProdutos.ResultadoExclusaoTipoProduto.RegistrosEmProdutos, tp.ExcluirTipoProduto(tipo))
        Assert.Equal(Produtos.ResultadoExclusaoProduto.OK, p.ExcluirProduto(id))
    End Sub

    <Fact>
    Public Sub ContaDeProdutoSemDireitoDeAlterar()
        Dim tp As New TiposProdutos(s)
        tp.IncluirTipoProduto(New TiposProdutos.stuTIPO_PRODUTO With {.Descricao = "LOJA"})
        Dim p As New Produtos(s)
        Assert.Equal(Produtos.ResultadoGravacaoProduto.OK, p.IncluirProduto(New Produtos.stuPRODUTO With {.Codigo = "L1", .Descricao = "LUVA", .TipoProdutoID = tp.RetornaID("LOJA"), .Valor = 40, .EstoqueAtual = 5}))
        Dim c As New Classificacoes(s)
        c.IncluirClassificacao(New Classificacoes.stuCLASSIF With {.Descricao = "CLIENTES"})
        Dim ps As New Pessoas(s)
        Assert.Equal(Pessoas.ResultadoGravacaoPessoa.OK, ps.IncluirPessoa(New Pessoas.stuPESSOA With {.Nome = "FABIO LOJA", .NIdentificador = "701", .EmpresaID = 1, .HorarioID = 1, .ClassificacaoID = c.RetornaID("CLIENTES"), .NivelID = 1, .EstadoCivilID = Integer.MinValue}))
        Dim pessoa As Integer = ps.RetornaID(Pessoas.CamposPesquisa.NIdentificador, "701")
        ' A product bill for the person: ProdutoID set, one unit of 40, due today.
        Assert.Equal(ContasReceber.ResultadoGravacaoContaReceber.OK, New ContasReceber(s).IncluirContaReceber(New ContasReceber.stuCONTA_RECEBER With {.PessoaID = pessoa, .ProdutoID = p.RetornaID("L1"), .Valor = 40, .ValorUnitario = 40, .Quantidade = 1, .Vencimento = Today, .Observacao = ""}))

        ' Movimentações > Contas a Receber, a product bill opened by a user without the right to change bills:
        ' neither the bill's type nor its product can be changed.
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        ' User 1 without Administrador, so the screen applies the lack of a right to change bills.
        s.DadosUsuario = New Usuarios.stuUSUARIOS With {.ID = 1}
        Try
            Dim tela As New Galnelia.AcademiaWinforms.frmCONTAS_RECEBER
            BancoSessao.AbreNaJanelaPrincipal(s, tela)
            Dim grade As Windows.Forms.DataGridView = CType(tela.Controls.Find("dgvGRADE", True)(0), Windows.Forms.DataGridView)
            ' The notice of the unregistered mode is closed, so the test ends instead of waiting on it.
            BancoSessao.FechandoCaixas(Sub()
                                           tela.InformaPessoa(pessoa)
                                           ' CurrentCell may only be set to a visible cell, or the
                                           ' grid throws, so the first visible cell of row 0 is
                                           ' taken.
                                           grade.CurrentCell = grade.Rows(0).Cells.Cast(Of Windows.Forms.DataGridViewCell).First(Function(x) x.Visible)
                                           ' The double-click handler is called with the grid as
                                           ' sender and cell (0, 0), which opens the bill of row 0
                                           ' for editing.
                                           tela.GetType().GetMethod("dgvGRADE_CellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tela, {grade, New Windows.Forms.DataGridViewCellEventArgs(0, 0)})
                                       End Sub)
            ' 1 is the index the type combo shows for this product bill.
            Assert.Equal(1, CType(tela.Controls.Find("cboTIPO_CONTA", True)(0), Windows.Forms.ComboBox).SelectedIndex)
            Assert.False(tela.Controls.Find("cboTIPO_CONTA", True)(0).Enabled)
            Assert.False(tela.Controls.Find("cboPRODUTO", True)(0).Enabled)
            tela.Close()
        Finally
            ' The administrator and the culture are restored even when an assertion fails, since
            ' the fixture's session serves the other tests of the class.
            s.DadosUsuario = New Usuarios.stuUSUARIOS With {.ID = 1, .Administrador = True}
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub
End Class
