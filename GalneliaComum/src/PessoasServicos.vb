''' <summary>
''' Links people to services in the pessoas_servicos table, with add, change, delete, lookup and
''' listing operations. Each link holds optional instructor and billing settings. Add and change
''' both run ChecaDados, which also loads the service through Galnelia.Comum.Servicos to decide
''' whether a billing day is required. When UsaValoresEspeciais is off, both writes store null
''' billing values and False for bloquear_acesso, whatever the structure holds. The session from the
''' constructor provides the connection and the logged-in user ID.
''' </summary>
Public Class PessoasServicos
    Private minhaSESSAO As Galnelia.Comum.Sessao
    Sub New(ByVal DLLSessao As Sessao)
        minhaSESSAO = DLLSessao
    End Sub
    Public Function IncluirPessoaServico(ByVal Dados As stuPESSOAS_SERVICOS) As ResultadoGravacaoPessoasServicos
        Dim dbs = Cria_Database(minhaSESSAO)

        ' Validation runs before the duplicate query, so an invalid record returns its validation
        ' code even if the pair already exists.
        Dim xRET = ChecaDados(Dados)
        If xRET <> ResultadoGravacaoPessoasServicos.OK Then
            Return xRET
        End If

        If dbs.TemRegistros("select pessoa_id, servico_id from pessoas_servicos " &
                            "where pessoa_id = " & Dados.PessoaID.ToString & " and " &
                            "servico_id = " & Dados.ServicoID.ToString, 0) Then
            Return ResultadoGravacaoPessoasServicos.RegistroJaExiste
        End If

        dbs.Inicia_Insert("pessoas_servicos")
        dbs.Insere_Campo("pessoa_id", Dados.PessoaID, DBA.TiposCampos.Inteiro)
        dbs.Insere_Campo("servico_id", Dados.ServicoID, DBA.TiposCampos.Inteiro)
        ' An instructor ID of zero or less is stored as null. LoadData then leaves InstrutorID
        ' unassigned when it reads a null back.
        If Dados.InstrutorID > 0 Then
            dbs.Insere_Campo("instrutor_id", Dados.InstrutorID, DBA.TiposCampos.Inteiro)
        Else
            dbs.Insere_Campo("instrutor_id", DBNull.Value, DBA.TiposCampos.Inteiro)
        End If
        dbs.Insere_Campo("data_inicio", Dados.DataInicio, DBA.TiposCampos.Data)
        dbs.Insere_Campo("usa_valores_especiais", Dados.UsaValoresEspeciais, DBA.TiposCampos.Logico)
        ' Special values are written only when the flag is set. Otherwise the billing fields are
        ' cleared to null and the access block is set to False, so stale values are not kept.
        If Dados.UsaValoresEspeciais Then
            dbs.Insere_Campo("valor", Dados.Valor, DBA.TiposCampos.Cifrao)
            dbs.Insere_Campo("desconto", Dados.Desconto, DBA.TiposCampos.Cifrao)
            dbs.Insere_Campo("bloquear_acesso", Dados.BloquearAcesso, DBA.TiposCampos.Logico)
            dbs.Insere_Campo("bloquear_tolerancia", Dados.BloquearTolerancia, DBA.TiposCampos.Inteiro)
            dbs.Insere_Campo("dia_vencimento", Dados.DiaVencimento, DBA.TiposCampos.Inteiro)
        Else
            dbs.Insere_Campo("valor", DBNull.Value, DBA.TiposCampos.Cifrao)
            dbs.Insere_Campo("desconto", DBNull.Value, DBA.TiposCampos.Cifrao)
            dbs.Insere_Campo("bloquear_acesso", False, DBA.TiposCampos.Logico)
            dbs.Insere_Campo("bloquear_tolerancia", DBNull.Value, DBA.TiposCampos.Inteiro)
            dbs.Insere_Campo("dia_vencimento", DBNull.Value, DBA.TiposCampos.Inteiro)
        End If
        dbs.Atualiza()
        ' xRET can only be OK at this point.
        Return xRET
    End Function
    ''' <summary>
    ''' The row to update is chosen by Dados.PessoaID and Dados.ServicoID in the WHERE clause below.
    ''' The PessoaID and ServicoID arguments are not read, and the key columns themselves are never
    ''' changed.
    ''' </summary>
    Public Function AlteraPessoaServico(ByVal PessoaID As Integer, ByVal ServicoID As Integer, ByVal Dados As stuPESSOAS_SERVICOS) As ResultadoGravacaoPessoasServicos
        Dim dbs = Cria_Database(minhaSESSAO)

        Dim xRET = ChecaDados(Dados)
        If xRET <> ResultadoGravacaoPessoasServicos.OK Then
            Return xRET
        End If

        dbs.Inicia_Update("pessoas_servicos")
        If Dados.InstrutorID > 0 Then
            dbs.Insere_Campo("instrutor_id", Dados.InstrutorID, DBA.TiposCampos.Inteiro)
        Else
            dbs.Insere_Campo("instrutor_id", DBNull.Value, DBA.TiposCampos.Inteiro)
        End If
        dbs.Insere_Campo("data_inicio", Dados.DataInicio, DBA.TiposCampos.Data)
        dbs.Insere_Campo("usa_valores_especiais", Dados.UsaValoresEspeciais, DBA.TiposCampos.Logico)
        If Dados.UsaValoresEspeciais Then
            dbs.Insere_Campo("valor", Dados.Valor, DBA.TiposCampos.Cifrao)
            dbs.Insere_Campo("desconto", Dados.Desconto, DBA.TiposCampos.Cifrao)
            dbs.Insere_Campo("bloquear_acesso", Dados.BloquearAcesso, DBA.TiposCampos.Logico)
            dbs.Insere_Campo("bloquear_tolerancia", Dados.BloquearTolerancia, DBA.TiposCampos.Inteiro)
            dbs.Insere_Campo("dia_vencimento", Dados.DiaVencimento, DBA.TiposCampos.Inteiro)
        Else
            dbs.Insere_Campo("valor", DBNull.Value, DBA.TiposCampos.Cifrao)
            dbs.Insere_Campo("desconto", DBNull.Value, DBA.TiposCampos.Cifrao)
            dbs.Insere_Campo("bloquear_acesso", False, DBA.TiposCampos.Logico)
            dbs.Insere_Campo("bloquear_tolerancia", DBNull.Value, DBA.TiposCampos.Inteiro)
            dbs.Insere_Campo("dia_vencimento", DBNull.Value, DBA.TiposCampos.Inteiro)
        End If
        dbs.Insere_Where("pessoa_id", Dados.PessoaID, DBA.TiposCampos.Inteiro, "=")
        dbs.Insere_Where("servico_id", Dados.ServicoID, DBA.TiposCampos.Inteiro, "=")

        ' A zero return from Atualiza, taken as no rows affected, is reported as
        ' RegistroNaoEncontrado.
        If dbs.Atualiza = 0 Then
            Return ResultadoGravacaoPessoasServicos.RegistroNaoEncontrado
        End If
        Return xRET
    End Function
    Public Function RetornaServicosPessoa(ByVal PessoaID As Integer) As Integer()
        Dim dbs = Cria_Database(minhaSESSAO)
        Dim resTAB = dbs.RetornaTabela("select servico_id from pessoas_servicos where pessoa_id = " & PessoaID, 0)
        ' The upper bound is Count - 1, so 3 rows give indices 0 to 2. No rows give resVet(-1),
        ' which in Visual Basic is an empty array, never Nothing.
        Dim resVet(resTAB.Rows.Count - 1) As Integer
        For x = 0 To resTAB.Rows.Count - 1
            resVet(x) = resTAB.Rows(x).Item("servico_id")
        Next
        Return resVet
    End Function
    ''' <summary>
    ''' The service ID comes before the person ID here, which is the opposite of the other methods.
    ''' Only the first matching row is loaded.
    ''' </summary>
    Public Function LocalizaPessoasServico(ByVal xSERVICO_ID As Integer, ByVal xPESSOA_ID As Integer, ByRef xDADOS As stuPESSOAS_SERVICOS) As Boolean
        Dim dbs = Cria_Database(minhaSESSAO)
        Dim TAB = dbs.RetornaTabela("select * from pessoas_servicos where servico_id = " & xSERVICO_ID.ToString & " and pessoa_id = " & xPESSOA_ID.ToString, 0)
        If TAB.Rows.Count = 0 Then
            Return False
        End If

        LoadData(TAB.Rows(0), xDADOS)
        Return True
    End Function
    Public Function ExcluirPessoaServico(ByVal PessoaID As Integer) As ResultadoExclusaoPessoasServicos
        ' Integer.MinValue is passed on to mean "no service filter", so this overload deletes
        ' every service of the person.
        Return ExcluirPessoaServico(PessoaID, Integer.MinValue)
    End Function
    Public Function ExcluirPessoaServico(ByVal PessoaID As Integer, ByVal ServicoID As Integer) As ResultadoExclusaoPessoasServicos
        Dim dbs = Cria_Database(minhaSESSAO)

        Dim DadosUsuario = minhaSESSAO.DadosUsuario
        If DadosUsuario.ID = 0 Then
            Return ResultadoExclusaoPessoasServicos.UsuarioNaoEncontrado
        End If

        dbs.Inicia_Delete("pessoas_servicos")
        dbs.Insere_Where("pessoa_id", PessoaID, DBA.TiposCampos.Inteiro, "=")
        ' Any ServicoID above Integer.MinValue, including 0, adds the service filter.
        If ServicoID > Integer.MinValue Then
            dbs.Insere_Where("servico_id", ServicoID, DBA.TiposCampos.Inteiro, "=")
        End If
        ' OK when at least one row was removed. When no row matched, the result is
        ' RegistroNaoEncontrado.
        If dbs.Atualiza > 0 Then
            Return ResultadoExclusaoPessoasServicos.OK
        Else
            Return ResultadoExclusaoPessoasServicos.RegistroNaoEncontrado
        End If
    End Function
    ''' <summary>
    ''' The first four columns are read without a null check, so they must hold values. Nullable
    ''' columns are skipped when null, which leaves whatever the caller's ByRef structure already
    ''' held. Passing a new structure keeps those fields at zero or Date.MinValue.
    ''' </summary>
    Private Sub LoadData(ByVal dr As DataRow, ByRef Data As stuPESSOAS_SERVICOS)
        Data.PessoaID = dr("pessoa_id")
        Data.ServicoID = dr("servico_id")
        Data.BloquearAcesso = dr("bloquear_acesso")
        Data.UsaValoresEspeciais = dr("usa_valores_especiais")
        If dr("instrutor_id") IsNot DBNull.Value Then
            Data.InstrutorID = dr("instrutor_id")
        End If
        If dr("data_inicio") IsNot DBNull.Value Then
            Data.DataInicio = dr("data_inicio")
        End If
        If dr("valor") IsNot DBNull.Value Then
            Data.Valor = dr("valor")
        End If
        If dr("desconto") IsNot DBNull.Value Then
            Data.Desconto = dr("desconto")
        End If
        If dr("bloquear_tolerancia") IsNot DBNull.Value Then
            Data.BloquearTolerancia = dr("bloquear_tolerancia")
        End If
        If dr("dia_vencimento") IsNot DBNull.Value Then
            Data.DiaVencimento = dr("dia_vencimento")
        End If
    End Sub
    ''' <summary>
    ''' Returns the first failure in this order: person, service, start date, money values, user,
    ''' service generation, billing day. Dados is not modified.
    ''' </summary>
    Private Function ChecaDados(ByRef Dados As stuPESSOAS_SERVICOS) As ResultadoGravacaoPessoasServicos
        If Dados.PessoaID = 0 Then
            Return ResultadoGravacaoPessoasServicos.PessoaIDVazio
        End If
        If Dados.ServicoID = 0 Then
            Return ResultadoGravacaoPessoasServicos.ServicoIDVazio
        End If
        ' Date.MinValue is the default of an unset Date field, so it is treated as "no start
        ' date".
        If Dados.DataInicio = Date.MinValue Then
            Return ResultadoGravacaoPessoasServicos.DataInicioVazia
        End If
        If Dados.UsaValoresEspeciais Then
            ' Zero passes these checks. Only negative Valor or Desconto is rejected, and only when
            ' special values are used.
            If Dados.Valor < 0 Then
                Return ResultadoGravacaoPessoasServicos.ValorDeveSerPositivo
            End If
            If Dados.Desconto < 0 Then
                Return ResultadoGravacaoPessoasServicos.DescontoDeveSerPositivo
            End If
        End If
        Dim DadosUsuario = minhaSESSAO.DadosUsuario
        If DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoPessoasServicos.UsuarioNaoEncontrado
        End If

        Dim bllSERV = New Galnelia.Comum.Servicos(minhaSESSAO)
        Dim dadosSERV = New Servicos.stuSERVICO

        ' The return value of LocalizarServico is ignored. The decision below reads only the
        ' Geracao field of the structure it fills.
        bllSERV.LocalizarServico(Dados.ServicoID, dadosSERV)
        ' Services whose entries are generated manually cannot be linked to a person through this
        ' class.
        If dadosSERV.Geracao = Servicos.TipoGeracao.Manual Then
            Return ResultadoGravacaoPessoasServicos.GeracaoLancamentoManual
        End If

        ' The day must be between 1 and 31 unless entries are generated when the service is added
        ' to the person. This holds even when UsaValoresEspeciais is off and the day will be
        ' stored as null. For example, a structure left with DiaVencimento 0 fails here.
        If dadosSERV.Geracao <> Servicos.TipoGeracao.AoIncluirNaPessoa Then
            If Dados.DiaVencimento < 1 Or Dados.DiaVencimento > 31 Then
                Return ResultadoGravacaoPessoasServicos.DiaVenctoInvalido
            End If
        End If
        Return ResultadoGravacaoPessoasServicos.OK
    End Function
    Public Enum ResultadoExclusaoPessoasServicos
        OK
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum
    Public Enum ResultadoGravacaoPessoasServicos
        OK
        PessoaIDVazio
        ServicoIDVazio
        RegistroJaExiste
        RegistroNaoEncontrado
        DataInicioVazia
        ValorDeveSerPositivo
        DescontoDeveSerPositivo
        DiaVenctoInvalido
        GeracaoLancamentoManual
        UsuarioNaoEncontrado
    End Enum
    ''' <summary>
    ''' One person-service link. BloquearTolerancia and DiaVencimento are Byte fields, limited to 0
    ''' to 255, and ChecaDados narrows the day to 1 to 31 when it applies.
    ''' </summary>
    Public Structure stuPESSOAS_SERVICOS
        Public PessoaID As Integer
        Public ServicoID As Integer
        Public InstrutorID As Integer
        Public DataInicio As Date
        Public UsaValoresEspeciais As Boolean
        Public Valor As Double
        Public Desconto As Double
        Public BloquearAcesso As Boolean
        Public BloquearTolerancia As Byte
        Public DiaVencimento As Byte
    End Structure
End Class
