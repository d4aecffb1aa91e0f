''' <summary>
''' Pulls unread rows from two import tables, integracao_horarios and integracao_externa, and
''' applies each one to the application's schedules and people. After each row it stamps the import
''' row as read, with the time and any error text. TestaIntegracaoExterna drives the run: each
''' schedule row goes to ExcluirHorario or ImportarHorario, each person row to ExcluirPessoa or
''' ImportarPessoa, and each returns a message that is empty when nothing was reported.
''' ImportarPessoa turns named references (company CNPJ, schedule, level, classification, filters 1
''' to 5) into IDs through lookup helpers that create the referenced record when no match exists.
''' Every helper builds its business objects from the session stored by the constructor.
''' </summary>
Public Class IntegracaoExterna
    ''' <summary>
    ''' Set only in the constructor and handed to every business object, query helper and database
    ''' connection created in this class.
    ''' </summary>
    Private minhaSessao As Comum.Sessao
    Public Sub New(ByVal DLLSessao As Comum.Sessao)
        minhaSessao = DLLSessao
    End Sub
    ''' <summary>
    ''' Schedules are processed before people, so a person's horario_nome can match a schedule
    ''' imported earlier in the same run instead of making Horario create one that holds only a
    ''' name. Each import row is marked read whatever the outcome, so a failed row is not picked up
    ''' again; its message stays in leitura_resposta.
    ''' </summary>
    Public Sub TestaIntegracaoExterna()
        ' bd serves both selects and all the per-row updates of the import tables; the helpers
        ' called inside the loops use their own Consultas and business objects.
        Dim bd As DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSessao)

        ' Every branch below assigns Erro before it is written back, so a message never carries
        ' over from one row to the next.
        Dim Erro As String = ""
        Dim SQL As New System.Text.StringBuilder
            With SQL
            .Append("select ")
            .Append("nome, ")
            .Append("inicio, ")
            .Append("fim, ")
            .Append("seg, ")
            .Append("ter, ")
            .Append("qua, ")
            .Append("qui, ")
            .Append("sex, ")
            .Append("sab, ")
            .Append("dom, ")
            .Append("fer, ")
            .Append("acessos, ")
            .Append("tipo_acesso, ")
            .Append("liberar_sentido, ")
            .Append("excluir_horario, ")
            .Append("leitura_status, ")
            .Append("leitura_data, ")
            .Append("leitura_resposta ")
            ' Only unread rows are taken; ordering by nome processes all time entries of one
            ' schedule one after another.
            .Append(" from integracao_horarios where leitura_status = @status order by nome")
        End With
        bd.PreparaSelectComando(SQL.ToString, 0)
        bd.Insere_Parametro("@status", False, DBA.TiposCampos.Logico)
        ' The result is fully loaded into memory before the loop, so marking rows as read does not
        ' change the set being iterated.
        Using dtHorarios As DataTable = bd.RetornaSelectComando
            For Each dr As DataRow In dtHorarios.Rows
                ' The update is opened before the row is handled, and its fields and filter are
                ' added only after the helper has returned its message.
                bd.Inicia_Update("integracao_horarios")

                ' A true excluir_horario removes only the single time entry named by nome and
                ' inicio, never the whole schedule.
                If CBool(dr("excluir_horario")) Then
                    Erro = ExcluirHorario(dr("nome").ToString, dr("inicio").ToString)
                Else
                    Erro = ImportarHorario(dr)
                End If

                ' The status becomes true even when Erro holds a message; a failed row has to be
                ' set back to false in integracao_horarios to be retried.
                bd.Insere_Campo("leitura_status", True, DBA.TiposCampos.Logico)
                bd.Insere_Campo("leitura_data", Date.Now, DBA.TiposCampos.DataHora)
                bd.Insere_Campo("leitura_resposta", Erro, DBA.TiposCampos.Texto)
                ' A schedule row is matched back by the pair nome and inicio, the same pair the
                ' helpers use to find the time entry.
                bd.Insere_Where("nome", dr("nome").ToString, DBA.TiposCampos.Texto, "=")
                bd.Insere_Where("inicio", dr("inicio").ToString, DBA.TiposCampos.Texto, "=")
                bd.Atualiza()
            Next
        End Using
        With SQL
            ' Emptying the builder lets the person query reuse it; without this the second select
            ' would be appended to the first.
            .Length = 0
            .Append("select ")
            .Append("n_folha, ")
            .Append("n_identificador, ")
            .Append("rg, ")
            .Append("cpf, ")
            .Append("nome, ")
            .Append("empresa_cnpj, ")
            .Append("horario_nome, ")
            .Append("nivel_nome, ")
            .Append("estado, ")
            .Append("classificacao, ")
            .Append("validade_data_ini, ")
            .Append("validade_hora_ini, ")
            .Append("validade_data_fim, ")
            .Append("validade_hora_fim, ")
            .Append("obs, ")
            .Append("email, ")
            .Append("rg_exped, ")
            .Append("rg_ssp, ")
            .Append("n_provisorio, ")
            .Append("provisorio_inicio, ")
            .Append("provisorio_fim, ")
            .Append("filtro1, ")
            .Append("filtro2, ")
            .Append("filtro3, ")
            .Append("filtro4, ")
            .Append("filtro5, ")
            .Append("foto, ")
            .Append("excluir_pessoa, ")
            .Append("leitura_status, ")
            .Append("leitura_data, ")
            .Append("leitura_resposta ")
            ' Same rule as the schedule query: unread rows only, here ordered by n_folha.
            .Append(" from integracao_externa where leitura_status = @status order by n_folha")
        End With
        bd.PreparaSelectComando(SQL.ToString, 0)
        bd.Insere_Parametro("@status", False, DBA.TiposCampos.Logico)
        Using dtPessoas As DataTable = bd.RetornaSelectComando
            For Each dr As DataRow In dtPessoas.Rows
                bd.Inicia_Update("integracao_externa")

                ' Deletion and import are both keyed by n_folha, the only identifier the import
                ' row gives for the person.
                If CBool(dr("excluir_pessoa")) Then
                    Erro = ExcluirPessoa(dr("n_folha").ToString)
                Else
                    Erro = ImportarPessoa(dr)
                End If

                bd.Insere_Campo("leitura_status", True, DBA.TiposCampos.Logico)
                bd.Insere_Campo("leitura_data", Date.Now, DBA.TiposCampos.DataHora)
                bd.Insere_Campo("leitura_resposta", Erro, DBA.TiposCampos.Texto)
                ' Matching only by n_folha means that all unread rows sharing one n_folha end with
                ' the status, date and message of whichever of them is processed last.
                bd.Insere_Where("n_folha", dr("n_folha").ToString, DBA.TiposCampos.Texto, "=")
                bd.Atualiza()
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Builds a person record from an import row, inserts it or updates the person with the same
    ''' n_folha, saves the photo on success, and returns a message for the result code. Example:
    ''' n_folha "1020" not found gives ID 0, so the record goes to IncluirPessoa with the defaults
    ''' below; found with ID 57, it is loaded and then saved through AlterarPessoa(57, reg).
    ''' </summary>
    Private Function ImportarPessoa(ByVal dr As DataRow) As String
        Dim bll As New Pessoas(minhaSessao)
        Dim Erro As String = ""
        Dim reg As New Pessoas.stuPESSOA
        Dim Resultado As Pessoas.ResultadoGravacaoPessoa


        ' For a new person this default survives only when the import estado is null, so such a
        ' person is created Bloqueado; for an existing one, reg is handed to LocalizarPessoa
        ' afterwards.
        reg.Estado = Comum.TipoEstadoPessoa.Bloqueado
        reg.NFolha = dr("n_folha").ToString
        ' A positive ID marks an existing person; 0 sends the record to IncluirPessoa further
        ' down.
        reg.ID = bll.RetornaID(Pessoas.CamposPesquisa.NFolha, reg.NFolha)
        If reg.ID > 0 Then bll.LocalizarPessoa(reg.ID, reg)

        ' Text fields like this one are set to an empty string when the import value is null,
        ' replacing any value loaded into reg for an existing person.
        If dr("n_identificador") IsNot DBNull.Value Then
            reg.NIdentificador = dr("n_identificador").ToString
        Else
            reg.NIdentificador = ""
        End If
        If dr("rg") IsNot DBNull.Value Then
            reg.RG = dr("rg").ToString
        Else
            reg.RG = ""
        End If
        If dr("cpf") IsNot DBNull.Value Then
            reg.CPF = dr("cpf").ToString
        Else
            reg.CPF = ""
        End If
        ' Unlike the text fields above, nome and estado are set only when present, so a null keeps
        ' the loaded value or, for a new person, the default.
        If dr("nome") IsNot DBNull.Value Then reg.Nome = dr("nome").ToString
        If dr("estado") IsNot DBNull.Value Then reg.Estado = dr("estado")

        ' Each reference arrives by name, the company by CNPJ, and a helper turns it into an ID,
        ' creating the referenced record when no match exists; a null keeps the ID already in reg.
        If dr("empresa_cnpj") IsNot DBNull.Value Then reg.EmpresaID = Empresa(dr("empresa_cnpj").ToString)
        If dr("horario_nome") IsNot DBNull.Value Then reg.HorarioID = Horario(dr("horario_nome").ToString)
        If dr("nivel_nome") IsNot DBNull.Value Then reg.NivelID = Nivel(dr("nivel_nome").ToString)
        If dr("classificacao") IsNot DBNull.Value Then reg.ClassificacaoID = Classificacao(dr("classificacao").ToString)

        ' Date fields get Nothing when null, which in VB gives the field its type's default value.
        If dr("validade_data_ini") IsNot DBNull.Value Then
            reg.ValidadeDataIni = dr("validade_data_ini")
        Else
            reg.ValidadeDataIni = Nothing
        End If
        ' Times are kept as text, with an empty string standing for no value.
        If dr("validade_hora_ini") IsNot DBNull.Value Then
            reg.ValidadeHoraIni = dr("validade_hora_ini").ToString
        Else
            reg.ValidadeHoraIni = ""
        End If

        If dr("validade_data_fim") IsNot DBNull.Value Then
            reg.ValidadeDataFim = dr("validade_data_fim")
        Else
            reg.ValidadeDataFim = Nothing
        End If
        If dr("validade_hora_fim") IsNot DBNull.Value Then
            reg.ValidadeHoraFim = dr("validade_hora_fim").ToString
        Else
            reg.ValidadeHoraFim = ""
        End If

        If dr("obs") IsNot DBNull.Value Then
            reg.Obs = dr("obs").ToString
        Else
            reg.Obs = ""
        End If

        If dr("email") IsNot DBNull.Value Then
            reg.EMail = dr("email").ToString
        Else
            reg.EMail = ""
        End If

        ' Same null handling as the validity dates: Nothing when the column is null.
        If dr("rg_exped") IsNot DBNull.Value Then
            reg.RGExped = dr("rg_exped")
        Else
            reg.RGExped = Nothing
        End If
        If dr("rg_ssp") IsNot DBNull.Value Then
            reg.RGSSP = dr("rg_ssp").ToString
        Else
            reg.RGSSP = ""
        End If

        ' The provisional number follows the text-field rule: an empty string when null.
        If dr("n_provisorio") IsNot DBNull.Value Then
            reg.NProvisorio = dr("n_provisorio").ToString
        Else
            reg.NProvisorio = ""
        End If

        ' Provisional start and end follow the same Nothing-on-null rule as the other dates.
        If dr("provisorio_inicio") IsNot DBNull.Value Then
            reg.ProvisorioInicio = dr("provisorio_inicio")
        Else
            reg.ProvisorioInicio = Nothing
        End If

        If dr("provisorio_fim") IsNot DBNull.Value Then
            reg.ProvisorioFim = dr("provisorio_fim")
        Else
            reg.ProvisorioFim = Nothing
        End If

        ' Filter references are resolved like the ones above, each through its own table.
        If dr("filtro1") IsNot DBNull.Value Then reg.Filtro1ID = Filtro1(dr("filtro1").ToString)
        If dr("filtro2") IsNot DBNull.Value Then reg.Filtro2ID = Filtro2(dr("filtro2").ToString)
        If dr("filtro3") IsNot DBNull.Value Then reg.Filtro3ID = Filtro3(dr("filtro3").ToString)
        If dr("filtro4") IsNot DBNull.Value Then reg.Filtro4ID = Filtro4(dr("filtro4").ToString)
        If dr("filtro5") IsNot DBNull.Value Then reg.Filtro5ID = Filtro5(dr("filtro5").ToString)

        'correção de campos não obrigatórios que não foram marcados na origem
        If reg.ID = 0 Then
            ' Applies only to a new person: an unset civil-state ID of 0 is replaced by
            ' Integer.MinValue before saving, while an existing person keeps the loaded value.
            If reg.EstadoCivilID = 0 Then reg.EstadoCivilID = Integer.MinValue
        End If

        If reg.ID = 0 Then
            ' A new person without a classification is attached to "(Desconhecida)", which
            ' Classificacao creates the first time it is missing; existing people are left as
            ' loaded.
            If reg.ClassificacaoID = 0 Then reg.ClassificacaoID = Classificacao("(Desconhecida)")
            Resultado = bll.IncluirPessoa(reg)
        Else
            Resultado = bll.AlterarPessoa(reg.ID, reg)
        End If

        ' Result codes not listed here leave Erro empty, the same as OK.
        Select Case Resultado
            Case Pessoas.ResultadoGravacaoPessoa.BairroCaracsInvalidos
                Erro = "O campo bairro possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.CargoCaracsInvalidos
                Erro = "O campo cargo possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.CelularCaracsInvalidos
                Erro = "O campo celular possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.CepCaracsInvalidos
                Erro = "O campo cep possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.CidadeCaracsInvalidos
                Erro = "O campo cidade possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.ClassificacaoIDVazia
                Erro = "O campo classificacao_id está vazio"
            Case Pessoas.ResultadoGravacaoPessoa.CPFCaracsInvalidos
                Erro = "O campo cpf possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.EmailCaracsInvalidos
                Erro = "O campo e-mail possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.EmpresaFoneCaracsInvalidos
                Erro = "O campo telefone da empresa possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.EmpresaIDVazia
                Erro = "O campo empresa_id está vazio"
            Case Pessoas.ResultadoGravacaoPessoa.EmpresaNomeCaracsInvalidos
                Erro = "O campo nome da empresa possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.EnderecoCaracsInvalidos
                Erro = "O campo endereço possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.EstadoCivilIDVazio
                Erro = "O campo estado_civil_id está vazio"
            Case Pessoas.ResultadoGravacaoPessoa.HorarioIDVazio
                Erro = "O campo horario_id está vazio"
            Case Pessoas.ResultadoGravacaoPessoa.InconsistenciaDatasProvisorio
                ' Field labels come from RetornaNomeCampo, which takes a configuration key and a
                ' fallback text; some are lowercased to fit mid-sentence.
                Erro = "Inconsistências nas datas do " + minhaSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório").ToLower
            Case Pessoas.ResultadoGravacaoPessoa.InconsistenciaDatasValidade
                Erro = "Inconsistências nas datas de validade"
            Case Pessoas.ResultadoGravacaoPessoa.NaturalidadeCaracsInvalidos
                Erro = "O campo naturalidade possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.NFolhaCaracsInvalidos
                Erro = "O campo " + minhaSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório") + " possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.NFolhaJaExistente
                Erro = "O campo " + minhaSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório") + " já está cadastrado para outra pessoa"
            Case Pessoas.ResultadoGravacaoPessoa.NFolhaVazio
                Erro = "O campo " + minhaSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório") + " está vazio"
            Case Pessoas.ResultadoGravacaoPessoa.NIdentificadorCaracsInvalidos
                Erro = "O campo " + minhaSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório") + " possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.NIdentificadorJaExistenteEmNIdentificador
                Erro = "Já existe uma pessoa cadastrada com este " + minhaSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório") + " em " + minhaSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")
            Case Pessoas.ResultadoGravacaoPessoa.NIdentificadorJaExistenteEmNProvisorio
                Erro = "Já existe uma pessoa cadastrada com este " + minhaSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório") + " em " + minhaSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório").ToLower
            Case Pessoas.ResultadoGravacaoPessoa.NivelIDVazio
                Erro = "O campo nivel_id está vazio"
            Case Pessoas.ResultadoGravacaoPessoa.NomeCaracsInvalidos
                Erro = "O campo nome possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.NomeMaeCaracsInvalidos
                Erro = "O campo nome da mãe possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.NomePaiCaracsInvalidos
                Erro = "O campo nome do pai possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.NomeVazio
                Erro = "O campo nome está vazio"
            Case Pessoas.ResultadoGravacaoPessoa.NProvisorioCaracsInvalidos
                Erro = "O campo " + minhaSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório").ToLower + " possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.NProvisorioJaExistenteEmNIdentificador
                Erro = "Já existe uma pessoa cadastrada com este " + minhaSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório").ToLower + " em " + minhaSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")
            Case Pessoas.ResultadoGravacaoPessoa.NProvisorioJaExistenteEmNProvisorio
                Erro = "Já existe uma pessoa cadastrada com este " + minhaSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório").ToLower
            Case Pessoas.ResultadoGravacaoPessoa.OBSCaracsInvalidos
                Erro = "O campo obs possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.PaisCaracsInvalidos
                Erro = "O campo país possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.RamalCaracsInvalidos
                Erro = "O campo ramal possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.RegistroNaoEncontrado
                Erro = "Registro não encontrado"
            Case Pessoas.ResultadoGravacaoPessoa.RGCaracsInvalidos
                Erro = "O campo RG possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.RGJaExistente
                Erro = "Já existe uma pessoa cadastrada com este RG"
            Case Pessoas.ResultadoGravacaoPessoa.RGSSPCaracsInvalidos
                Erro = "O campo SSP possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.SenhaCaracsInvalidos
                Erro = "O campo senha possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.TelefoneCaracsInvalidos
                Erro = "O campo telefone possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.UFCaracsInvalidos
                Erro = "O campo UF possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.UsuarioNaoEncontrado
                Erro = "Usuário não encontrado"
            Case Pessoas.ResultadoGravacaoPessoa.ValidadeHoraFimCaracsInvalidos
                Erro = "O campo validade hora fim possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.ValidadeHoraIniCaracsInvalidos
                Erro = "O campo validade hora início possui caracteres inválidos"
            Case Pessoas.ResultadoGravacaoPessoa.PerigoDigitaisCadastradas
                ' Only this message is passed through TraduzPalavra; the others are used as
                ' written.
                Erro = minhaSessao.TraduzPalavra("Não é possível limpar o campo", False, False) &
                    " " & minhaSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório") &
                    " " & minhaSessao.TraduzPalavra("enquanto houver digitais cadastradas para esta pessoa.", False, False)
            Case Pessoas.ResultadoGravacaoPessoa.OK
                If reg.ID = 0 Then
                    ' A newly inserted person has no ID in reg yet, so it is read back by n_folha;
                    ' SalvaFoto below needs it.
                    reg.ID = bll.RetornaID(Pessoas.CamposPesquisa.NFolha, reg.NFolha)
                End If
                'foto
                If dr("foto") IsNot DBNull.Value Then
                    ' foto holds a file path; a path that does not exist is skipped and Erro stays
                    ' empty, so the row still reads as successful.
                    If System.IO.File.Exists(dr("foto").ToString) Then
                        ' Disposing the image after SalvaFoto releases the file, which
                        ' Image.FromFile keeps open for as long as the image lives.
                        Using imgFoto As System.Drawing.Image = System.Drawing.Image.FromFile(dr("foto").ToString)
                            bll.SalvaFoto(reg.ID, 1, imgFoto)
                        End Using
                    End If
                End If
        End Select

        Return Erro
    End Function

    ''' <summary>
    ''' Returns the company ID for a CNPJ, creating a company when none matches; returns 0 if no row
    ''' matches even after IncluirEmpresa.
    ''' </summary>
    Private Function Empresa(ByVal EmpresaCNPJ As String) As Integer
        Dim cnsGalnelia As New Comum.Consultas(minhaSessao)
        Dim bll As New Empresas(minhaSessao, False, False)
        Dim reg As New Empresas.stuEMPRESA
        Dim Resultado As Integer = 0
        ' Doubling single quotes keeps the value inside the SQL literal, e.g. A'B becomes 'A''B';
        ' with several matches only the first row's id is used.
        Using DT As DataTable = cnsGalnelia.RetornaTabela("select id from empresas where cnpj = '" + EmpresaCNPJ.Replace("'", "''") + "'", 0, False)
            If DT.Rows.Count > 0 Then
                Resultado = DT.Rows(0).Item("id")
            Else
                'não existe, inclui a empresa
                reg.Nome = EmpresaCNPJ
                ' The CNPJ also serves as the company name because the import row carries no
                ' company name.
                reg.CNPJ = EmpresaCNPJ
                bll.IncluirEmpresa(reg)

                ' The new ID is found by running the same CNPJ query again after the insert.
                Using DT2 As DataTable = cnsGalnelia.RetornaTabela("select id from empresas where cnpj = '" + EmpresaCNPJ.Replace("'", "''") + "'", 0, False)
                    If DT2.Rows.Count > 0 Then
                        Resultado = DT2.Rows(0).Item("id")
                    End If
                End Using
            End If
        End Using

        Return Resultado
    End Function

    ''' <summary>
    ''' Returns the classification ID whose descricao matches exactly, creating it when missing;
    ''' ImportarPessoa also calls it with "(Desconhecida)" as a fallback.
    ''' </summary>
    Private Function Classificacao(ByVal ClassificacaoNome As String) As Integer
        Dim cnsGalnelia As New Comum.Consultas(minhaSessao)
        Dim bll As New Comum.Classificacoes(minhaSessao)
        Dim rec As New Comum.Classificacoes.stuCLASSIF
        Dim Resultado As Integer = 0
        Using DT As DataTable = cnsGalnelia.RetornaTabela("select id from classificacoes where descricao = '" + ClassificacaoNome.Replace("'", "''") + "'", 0, False)
            If DT.Rows.Count > 0 Then
                Resultado = DT.Rows(0).Item("id")
            Else
                'não existe, inclui a classificacao
                rec.Descricao = ClassificacaoNome
                bll.IncluirClassificacao(rec)
                ' The ID comes from RetornaID with the same description, called after the insert.
                Resultado = bll.RetornaID(ClassificacaoNome)
            End If
        End Using

        Return Resultado
    End Function

    ''' <summary>
    ''' Looks a schedule up by exact name; when missing it is created with only its name and no time
    ''' entries, which ImportarHorario can add later when an import row with that name arrives.
    ''' </summary>
    Private Function Horario(ByVal HorarioNome As String) As Integer
        Dim cnsGalnelia As New Comum.Consultas(minhaSessao)
        Dim bll As New Horarios(minhaSessao)
        Dim reg As New Horarios.stuHORARIO
        Dim Resultado As Integer = 0
        Using DT As DataTable = cnsGalnelia.RetornaTabela("select id from horarios where nome = '" + HorarioNome.Replace("'", "''") + "'", 0, False)
            If DT.Rows.Count > 0 Then
                Resultado = DT.Rows(0).Item("id")
            Else
                'não existe
                reg.Nome = HorarioNome
                bll.IncluirHorario(reg)
                ' The new ID is looked up by the name just written into reg.
                Resultado = bll.RetornaID(reg.Nome)
            End If
        End Using

        Return Resultado
    End Function

    ''' <summary>
    ''' Looks a level up by exact descricao; when missing it is created holding just that
    ''' description and its new ID is returned.
    ''' </summary>
    Private Function Nivel(ByVal NivelNome As String) As Integer
        Dim cnsGalnelia As New Comum.Consultas(minhaSessao)
        Dim bll As New Niveis(minhaSessao)
        Dim reg As New Niveis.stuNIVEL
        Dim Resultado As Integer = 0
        Using DT As DataTable = cnsGalnelia.RetornaTabela("select id from niveis where descricao = '" + NivelNome.Replace("'", "''") + "'", 0, False)
            If DT.Rows.Count > 0 Then
                Resultado = DT.Rows(0).Item("id")
            Else
                'não existe
                reg.Descricao = NivelNome
                bll.IncluirNivelDeAcesso(reg)
                Resultado = bll.RetornaID(reg.Descricao)
            End If
        End Using

        Return Resultado
    End Function

    ''' <summary>
    ''' Filtro1 to Filtro5 share one pattern, each on its own table: exact descricao match,
    ''' otherwise insert the description and fetch the new ID through RetornaID.
    ''' </summary>
    Private Function Filtro1(ByVal Filtro1Nome As String) As Integer
        Dim cnsGalnelia As New Comum.Consultas(minhaSessao)
        Dim bll As New Comum.Filtro1(minhaSessao)
        Dim rec As New Comum.Filtro1.stuFILTRO1
        Dim Resultado As Integer = 0
        Using DT As DataTable = cnsGalnelia.RetornaTabela("select id from filtro1 where descricao = '" + Filtro1Nome.Replace("'", "''") + "'", 0, False)
            If DT.Rows.Count > 0 Then
                Resultado = DT.Rows(0).Item("id")
            Else
                'não existe, inclui o filtro1
                rec.Descricao = Filtro1Nome
                bll.IncluirFiltro1(rec)
                Resultado = bll.RetornaID(Filtro1Nome)
            End If
        End Using

        Return Resultado
    End Function

    ''' <summary>
    ''' Same lookup-or-create as Filtro1, against table filtro2.
    ''' </summary>
    Private Function Filtro2(ByVal Filtro2Nome As String) As Integer
        Dim cnsGalnelia As New Comum.Consultas(minhaSessao)
        Dim bll As New Comum.Filtro2(minhaSessao)
        Dim rec As New Comum.Filtro2.stuFILTRO2
        Dim Resultado As Integer = 0
        Using DT As DataTable = cnsGalnelia.RetornaTabela("select id from filtro2 where descricao = '" + Filtro2Nome.Replace("'", "''") + "'", 0, False)
            If DT.Rows.Count > 0 Then
                Resultado = DT.Rows(0).Item("id")
            Else
                'não existe, inclui o filtro2
                rec.Descricao = Filtro2Nome
                bll.IncluirFiltro2(rec)
                Resultado = bll.RetornaID(Filtro2Nome)
            End If
        End Using

        Return Resultado
    End Function

    ''' <summary>
    ''' Same lookup-or-create as Filtro1, against table filtro3.
    ''' </summary>
    Private Function Filtro3(ByVal Filtro3Nome As String) As Integer
        Dim cnsGalnelia As New Comum.Consultas(minhaSessao)
        Dim bll As New Comum.Filtro3(minhaSessao)
        Dim rec As New Comum.Filtro3.stuFILTRO3
        Dim Resultado As Integer = 0
        Using DT As DataTable = cnsGalnelia.RetornaTabela("select id from filtro3 where descricao = '" + Filtro3Nome.Replace("'", "''") + "'", 0, False)
            If DT.Rows.Count > 0 Then
                Resultado = DT.Rows(0).Item("id")
            Else
                'não existe, inclui o filtro3
                rec.Descricao = Filtro3Nome
                bll.IncluirFiltro3(rec)
                Resultado = bll.RetornaID(Filtro3Nome)
            End If
        End Using

        Return Resultado
    End Function

    ''' <summary>
    ''' Same lookup-or-create as Filtro1, against table filtro4.
    ''' </summary>
    Private Function Filtro4(ByVal Filtro4Nome As String) As Integer
        Dim cnsGalnelia As New Comum.Consultas(minhaSessao)
        Dim bll As New Comum.Filtro4(minhaSessao)
        Dim rec As New Comum.Filtro4.stuFILTRO4
        Dim Resultado As Integer = 0
        Using DT As DataTable = cnsGalnelia.RetornaTabela("select id from filtro4 where descricao = '" + Filtro4Nome.Replace("'", "''") + "'", 0, False)
            If DT.Rows.Count > 0 Then
                Resultado = DT.Rows(0).Item("id")
            Else
                'não existe, inclui o filtro4
                rec.Descricao = Filtro4Nome
                bll.IncluirFiltro4(rec)
                Resultado = bll.RetornaID(Filtro4Nome)
            End If
        End Using

        Return Resultado
    End Function

    ''' <summary>
    ''' Same lookup-or-create as Filtro1, against table filtro5.
    ''' </summary>
    Private Function Filtro5(ByVal Filtro5Nome As String) As Integer
        Dim cnsGalnelia As New Comum.Consultas(minhaSessao)
        Dim bll As New Comum.Filtro5(minhaSessao)
        Dim rec As New Comum.Filtro5.stuFILTRO5
        Dim Resultado As Integer = 0
        Using DT As DataTable = cnsGalnelia.RetornaTabela("select id from filtro5 where descricao = '" + Filtro5Nome.Replace("'", "''") + "'", 0, False)
            If DT.Rows.Count > 0 Then
                Resultado = DT.Rows(0).Item("id")
            Else
                'não existe, inclui o filtro5
                rec.Descricao = Filtro5Nome
                bll.IncluirFiltro5(rec)
                Resultado = bll.RetornaID(Filtro5Nome)
            End If
        End Using

        Return Resultado
    End Function

    ''' <summary>
    ''' Deletes the person with the given n_folha. It returns an empty string on success, for the
    ''' grouped dependency results below and for any code not listed; only a missing record, access
    ''' records, fingerprints and a missing user produce text.
    ''' </summary>
    Private Function ExcluirPessoa(ByVal N_Folha As String) As String
        Dim cnsGalnelia As New Comum.Consultas(minhaSessao)
        Dim bll As New Pessoas(minhaSessao)
        Dim Erro As String = ""
        Using DT As DataTable = cnsGalnelia.RetornaTabela("select id from pessoas where n_folha = '" + N_Folha.Replace("'", "''") + "'", 0, False)
            If DT.Rows.Count > 0 Then
                ' With several people sharing the n_folha, only the first row's id is deleted.
                Select Case bll.ExcluirPessoa(DT.Rows(0).Item("id"))
                    Case Pessoas.ResultadoExclusaoPessoa.RegistroNaoEncontrado
                        Erro = "Registro não encontrado"
                    Case Pessoas.ResultadoExclusaoPessoa.RegistrosEmAcessos
                        Erro = "Registros em acessos"
                    Case Pessoas.ResultadoExclusaoPessoa.RegistrosEmAvisosProcessos,
                        Pessoas.ResultadoExclusaoPessoa.RegistrosEmContasExcluidas, Pessoas.ResultadoExclusaoPessoa.RegistrosEmContasPagar,
                        Pessoas.ResultadoExclusaoPessoa.RegistrosEmContasReceber, Pessoas.ResultadoExclusaoPessoa.RegistrosEmEventosImagens,
                        Pessoas.ResultadoExclusaoPessoa.RegistrosEmMensagens, Pessoas.ResultadoExclusaoPessoa.RegistrosEmPessoasServicos,
                        Pessoas.ResultadoExclusaoPessoa.RegistrosEmServicos, Pessoas.ResultadoExclusaoPessoa.RegistrosEmTurmas
                        'erro genérico, como esta rotina vale para qualquer Produto, não temos como verificar quais modulos estão liberados no banco deste Cliente e mostraso erro correto, portanto não irei mostrar este erro que pode ser enganoso.
                        Erro = ""
                    Case Pessoas.ResultadoExclusaoPessoa.RegistrosEmDigitais
                        Erro = "Registros em digitais"
                    Case Pessoas.ResultadoExclusaoPessoa.UsuarioNaoEncontrado
                        Erro = "Usuário não encontrado"
                    Case Pessoas.ResultadoExclusaoPessoa.OK
                        Erro = ""
                End Select
            Else
                ' No person with this n_folha gives the same text as a delete that reports a
                ' missing record, so both cases read alike in leitura_resposta.
                Erro = "Registro não encontrado"
            End If
        End Using

        Return Erro
    End Function

    ''' <summary>
    ''' Makes sure a schedule with the row's name exists, then inserts or updates one time entry
    ''' keyed by inicio. Example: nome "Noturno", inicio "22:00": if "Noturno" exists with ID 8 and
    ''' has an entry starting "22:00", that entry is updated through AlterarItemHorario; otherwise a
    ''' new entry is added to schedule 8.
    ''' </summary>
    Private Function ImportarHorario(ByVal dr As DataRow) As String
        Dim cnsGalnelia As New Comum.Consultas(minhaSessao)

        Dim bll As New Horarios(minhaSessao)
        Dim bllItens As New HorariosItens(minhaSessao)
        Dim ritem As New HorariosItens.stuHORARIOITENS
        Dim Erro As String = ""
        Dim regh As New Horarios.stuHORARIO
        Dim Resultado As Horarios.ResultadoGravacaoHorario

        ' Only the name comes from the import row; an existing schedule's header is reloaded and
        ' saved back, a new one holds just the name.
        regh.Nome = dr("nome").ToString
        regh.ID = bll.RetornaID(regh.Nome)
        If regh.ID > 0 Then bll.LocalizarHorario(regh.ID, regh)
        'carrega os dados do horário recebido
        If regh.ID = 0 Then
            Resultado = bll.IncluirHorario(regh)
        Else
            Resultado = bll.AlterarHorario(regh.ID, regh)
        End If

        ' The time entry is written only when the header save returned OK; any header error is
        ' reported instead, and the entry is skipped.
        Select Case Resultado
            Case Horarios.ResultadoGravacaoHorario.NomeCaracsInvalidos
                Erro = "O campo Nome possui caracteres inválidos"
            Case Horarios.ResultadoGravacaoHorario.NomeJaExistente
                Erro = "Já existe um horário cadastrado com este nome"
            Case Horarios.ResultadoGravacaoHorario.NomeVazio
                Erro = "O campo Nome está vazio"
            Case Horarios.ResultadoGravacaoHorario.RegistroNaoEncontrado
                Erro = "Registro não encontrado"
            Case Horarios.ResultadoGravacaoHorario.UsuarioNaoEncontrado
                Erro = "Usuário não encontrado"
            Case Horarios.ResultadoGravacaoHorario.OK
                If regh.ID = 0 Then
                    regh.ID = bll.RetornaID(regh.Nome)
                End If

                'os itens
                ritem.Inicio = dr("inicio").ToString
                ritem.Fim = dr("fim").ToString
                ' ritem is created fresh in this call, so the optional columns below that are null
                ' leave their fields at the structure's default values.
                ritem.Segunda = dr("seg")
                ritem.Terca = dr("ter")
                ritem.Quarta = dr("qua")
                ritem.Quinta = dr("qui")
                ritem.Sexta = dr("sex")
                ritem.Sabado = dr("sab")
                ritem.Domingo = dr("dom")
                ritem.Feriado = dr("fer")
                If dr("acessos") IsNot DBNull.Value Then
                    ritem.LimiteAcessos = dr("acessos")
                End If
                If dr("tipo_acesso") IsNot DBNull.Value Then
                    ritem.TipoLimite = dr("tipo_acesso")
                End If

                If dr("liberar_sentido") IsNot DBNull.Value Then
                    ritem.Liberar = dr("liberar_sentido")
                End If

                ' The entry is tied to the header ID found above, which for a new schedule was
                ' read back by name.
                ritem.HorarioID = regh.ID
                Dim Resultado2 As HorariosItens.ResultadoGravacaoItensHorario
                ' Matching on inicio plus horario_id makes the import an upsert: importing the
                ' same pair twice updates one entry instead of adding a second.
                Using DT As DataTable = cnsGalnelia.RetornaTabela("select id from horarios_itens where inicio = '" + ritem.Inicio.Replace("'", "''") + "' and horario_id = " + regh.ID.ToString, 0, False)
                    If DT.Rows.Count > 0 Then
                        Resultado2 = bllItens.AlterarItemHorario(DT.Rows(0).Item("id"), ritem)
                    Else
                        Resultado2 = bllItens.IncluirItemHorario(ritem)
                    End If
                End Using
                ' OK and any code not listed leave Erro empty.
                Select Case Resultado2
                    Case HorariosItens.ResultadoGravacaoItensHorario.FimCaracsInvalidos
                        Erro = "O campo Fim possui caracteres inválidos"
                    Case HorariosItens.ResultadoGravacaoItensHorario.FimVazio
                        Erro = "O campo Fim está vazio"
                    Case HorariosItens.ResultadoGravacaoItensHorario.HorarioIDVazio
                        Erro = "O campo HorarioID está vazio"
                    Case HorariosItens.ResultadoGravacaoItensHorario.InicioCaracsInvalidos
                        Erro = "O campo Início possui caracteres inválidos"
                    Case HorariosItens.ResultadoGravacaoItensHorario.InicioMaiorQueFim
                        Erro = "Início é maior do que o Fim"
                    Case HorariosItens.ResultadoGravacaoItensHorario.InicioVazio
                        Erro = "O campo Início está vazio"
                    Case HorariosItens.ResultadoGravacaoItensHorario.NomeCaracsInvalidos
                        Erro = "O campo Nome possui caracteres inválidos"
                    Case HorariosItens.ResultadoGravacaoItensHorario.RegistroNaoEncontrado
                        Erro = "Registro não encontrado"
                    Case HorariosItens.ResultadoGravacaoItensHorario.UsuarioNaoEncontrado
                        Erro = "Usuário não encontrado"
                End Select

        End Select

        Return Erro
    End Function

    ''' <summary>
    ''' Removes one time entry, found by schedule name and start; this method never deletes the
    ''' schedule header, even when its last entry is gone.
    ''' </summary>
    Private Function ExcluirHorario(ByVal Nome As String, ByVal Inicio As String) As String

        Dim cnsGalnelia As New Comum.Consultas(minhaSessao)

        Dim bll As New Horarios(minhaSessao)
        Dim bllItens As New HorariosItens(minhaSessao)
        Dim Erro As String = ""
        Dim Resultado As Integer

        ' An ID of 0 from RetornaID is taken to mean that no schedule has this name.
        Resultado = bll.RetornaID(Nome)
        If Resultado = 0 Then
            Erro = "Registro não encontrado"
        Else
            ' Only the first entry matching this start within the schedule is deleted.
            Using DT As DataTable = cnsGalnelia.RetornaTabela("select id from horarios_itens where inicio = '" + Inicio.Replace("'", "''") + "' and horario_id = " + Resultado.ToString, 0, False)
                If DT.Rows.Count > 0 Then
                    ' OK and any unlisted code leave Erro empty, so the import row is stored with
                    ' no message.
                    Select Case bllItens.ExcluirItemHorario(DT.Rows(0).Item("id"))
                        Case HorariosItens.ResultadoExclusaoItensHorario.RegistroNaoEncontrado
                            Erro = "Registro não encontrado"
                        Case HorariosItens.ResultadoExclusaoItensHorario.UsuarioNaoEncontrado
                            Erro = "Usuário não encontrado"
                    End Select
                Else
                    Erro = "Registro não encontrado"
                End If
            End Using
        End If

        Return Erro
    End Function

End Class
