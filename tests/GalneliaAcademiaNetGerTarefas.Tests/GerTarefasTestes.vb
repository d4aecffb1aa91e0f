Imports Galnelia.Comum
Imports Galnelia.DBA
Imports Xunit

''' <summary>
''' The GerTarefas service running under mono-service: the manager's 30 s loop runs a scheduled
''' task due this minute (database cleanup) and marks it as run.
''' </summary>
Public Class GerTarefasTestes

    <Fact>
    Public Sub TarefaDeLimpezaQueVenceAgoraEExecutadaEMarcada()
        Dim conexao As String = BancoTeste.CriaBanco("gertarefas")
        Try
            Dim sessao As New Sessao()
            sessao.TipoBancoDeDados = TiposBancoDeDados.FirebirdServer
            sessao.ConexaoBancoDeDados = conexao
            ' People without access for 30 days are switched off by the cleanup.
            sessao.SalvarConfig("CfgLimpezaDesligarPessoasDias", "30")
            Dim db As IDBConnection = modPUBLICO.Cria_Database(sessao)
            db.Inicia_Insert("pessoas")
            db.Insere_Campo("nome", "SEM ACESSOS", TiposCampos.Texto)
            db.Insere_Campo("estado", TipoEstadoPessoa.Ativo, TiposCampos.Inteiro)
            db.Atualiza()
            Dim pessoaID As Integer = db.RetornaUltimoID("pessoas", "id")

            ' The task is due when its time (HH:mm) is now: the service has to pass in this minute.
            If Now.Second > 40 Then Threading.Thread.Sleep((61 - Now.Second) * 1000)
            db.Inicia_Insert("agenda_tarefas")
            db.Insere_Campo("tipo_tarefa", CInt(AgendaTarefas.TipoTarefa.LimpezaDeBanco), TiposCampos.Inteiro)
            db.Insere_Campo("tipo_momento", CInt(AgendaTarefas.TipoMomento.Diariamente), TiposCampos.Inteiro)
            db.Insere_Campo("data", Now.Date, TiposCampos.Data)
            db.Insere_Campo("hora", Now.ToString("HH:mm"), TiposCampos.Texto)
            db.Insere_Campo("backup_remoto", False, TiposCampos.Logico)
            db.Atualiza()

            ServicoMono.GaranteFormatoData()
            Using servico As New ServicoMono("GalneliaAcademiaNetGerTarefas.exe", conexao)
                servico.Inicia()

                Dim consultas As New Consultas(sessao)
                Dim executada As Boolean
                For i As Integer = 1 To 60
                    Using t As DataTable = consultas.RetornaTabela("select ultima_execucao from agenda_tarefas", 0, False)
                        executada = Not IsDBNull(t.Rows(0)(0))
                    End Using
                    If executada AndAlso servico.Log("Log-tarefas.txt").Contains("Fim da tarefa") Then Exit For
                    Threading.Thread.Sleep(500)
                Next

                Assert.True(executada, "tarefa não executada. " & servico.Log("Log-Erros.txt"))
                Assert.Contains("Limpeza concluída com êxito", servico.Log("Log-tarefas.txt"))
                Using t As DataTable = consultas.RetornaTabela("select estado from pessoas where id = " & pessoaID.ToString, 0, False)
                    Assert.Equal(CInt(TipoEstadoPessoa.Desligado), CInt(t.Rows(0)(0)))
                End Using

                Assert.True(servico.Para(30), "OnStop não terminou")
                Assert.Equal("", servico.Log("Log-Erros.txt"))
            End Using
        Finally
            BancoTeste.ApagaBanco(conexao)
        End Try
    End Sub

    <Fact>
    Public Sub ComunicacaoCujoMinutoPassouAntesDoPassoSeguinteEExecutada()
        ' A cleanup due at minute M runs in the service's first pass; a communication due at M too is saved just
        ' after it, and the next pass, 30 s later, begins in the minute after M. The communication still runs.
        Dim conexao As String = BancoTeste.CriaBanco("gertarefas2")
        Try
            Dim consultas As New Consultas(New Sessao With {.TipoBancoDeDados = TiposBancoDeDados.FirebirdServer, .ConexaoBancoDeDados = conexao})
            Dim executadas As Func(Of String, Integer) = Function(tabela) consultas.RetornaTabela("select id from " & tabela & " where ultima_execucao is not null", 0, False).Rows.Count
            Do Until Now.Second > 30 AndAlso Now.Second < 41
                Threading.Thread.Sleep(500)
            Loop
            Dim hora As String = Now.ToString("HH:mm")
            BancoTeste.Insere(conexao, "insert into agenda_tarefas (tipo_tarefa, tipo_momento, data, hora, backup_remoto) values (" & CInt(AgendaTarefas.TipoTarefa.LimpezaDeBanco) & ", " & CInt(AgendaTarefas.TipoMomento.Diariamente) & ", current_date, '" & hora & "', 0) returning id")

            ServicoMono.GaranteFormatoData()
            Using servico As New ServicoMono("GalneliaAcademiaNetGerTarefas.exe", conexao)
                servico.Inicia()
                For i As Integer = 1 To 40
                    If executadas("agenda_tarefas") = 1 Then Exit For
                    Threading.Thread.Sleep(500)
                Next
                Assert.True(executadas("agenda_tarefas") = 1, "limpeza não executada. " & servico.Log("Log-Erros.txt"))
                BancoTeste.Insere(conexao, "insert into agenda_comunicacao (tarefa, data, hora) values (" & CInt(TipoAgendamentoCom.Diariamente) & ", current_date, '" & hora & "') returning id")
                For i As Integer = 1 To 100
                    If executadas("agenda_comunicacao") = 1 Then Exit For
                    Threading.Thread.Sleep(500)
                Next
                Assert.True(executadas("agenda_comunicacao") = 1, "comunicação não executada. " & servico.Log("Log-Erros.txt"))
                Assert.True(servico.Para(30), "OnStop não terminou")
            End Using
        Finally
            BancoTeste.ApagaBanco(conexao)
        End Try
    End Sub

End Class
