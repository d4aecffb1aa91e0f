Imports Galnelia.DBA

''' <summary>
''' Reads and writes the telas_pessoas table. Each method opens its own connection through
''' Cria_Database with the session given to the constructor.
''' </summary>
Public Class ConfigTelasPessoas

    Private minhaSESSAO As Sessao

    Public Sub New(ByVal DLLSessao As Sessao)
        minhaSESSAO = DLLSessao
    End Sub

    ''' <summary>
    ''' Screen settings per classification. CorFundoTela is stored in the database as a single ARGB
    ''' integer.
    ''' </summary>
    Structure stuConfigTela
        Dim ClassificacaoID As Integer
        Dim CorFundoTela As System.Drawing.Color
        Dim BloqueiaFiltro1 As Boolean
        Dim BloqueiaFiltro2 As Boolean
        Dim BloqueiaFiltro3 As Boolean
        Dim BloqueiaFiltro4 As Boolean
        Dim BloqueiaFiltro5 As Boolean
    End Structure

    ''' <summary>
    ''' Queues the seven columns on one insert and reports success only when Atualiza returns more
    ''' than zero.
    ''' </summary>
    Public Function IncluirConfigTela(Dados As stuConfigTela) As Boolean
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        xDB.Inicia_Insert("telas_pessoas")
        xDB.Insere_Campo("classificacao_id", Dados.ClassificacaoID, TiposCampos.Inteiro)
        ' ToArgb packs alpha, red, green and blue into a signed Integer; for example, Color.Red
        ' becomes -65536 (&HFFFF0000). The readers rebuild it with FromArgb, so named colours come
        ' back as plain ARGB colours.
        xDB.Insere_Campo("cor_fundo_tela", Dados.CorFundoTela.ToArgb, TiposCampos.Inteiro)
        xDB.Insere_Campo("bloqueia_filtro1", Dados.BloqueiaFiltro1, TiposCampos.Logico)
        xDB.Insere_Campo("bloqueia_filtro2", Dados.BloqueiaFiltro2, TiposCampos.Logico)
        xDB.Insere_Campo("bloqueia_filtro3", Dados.BloqueiaFiltro3, TiposCampos.Logico)
        xDB.Insere_Campo("bloqueia_filtro4", Dados.BloqueiaFiltro4, TiposCampos.Logico)
        xDB.Insere_Campo("bloqueia_filtro5", Dados.BloqueiaFiltro5, TiposCampos.Logico)
        If xDB.Atualiza > 0 Then
            Return True
        End If

        Return False
    End Function

    Public Function ApagaConfigTela() As Boolean
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        ' Unlike RetornaConfigTela, no classification filter is set before Atualiza.
        xDB.Inicia_Delete("telas_pessoas")
        If xDB.Atualiza > 0 Then
            Return True
        End If

        Return False
    End Function

    Public Function RetornaConfigsTelas() As List(Of stuConfigTela)
        Dim lista As New List(Of stuConfigTela)

        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        ' Ordering by classificacao_id makes the returned list follow that column.
        Using DtT As DataTable = xDB.RetornaTabela("select * from telas_pessoas order by classificacao_id", 0)
            For Each linha As DataRow In DtT.Rows
                Dim ConfigTela As New stuConfigTela
                ConfigTela.ClassificacaoID = CInt(linha("classificacao_id"))

                ' Only the colour column is checked for NULL; a NULL leaves CorFundoTela as
                ' Color.Empty. The flag columns go straight through CBool.
                If linha("cor_fundo_tela") IsNot DBNull.Value Then
                    ConfigTela.CorFundoTela = System.Drawing.Color.FromArgb(CInt(linha("cor_fundo_tela")))
                End If

                ConfigTela.BloqueiaFiltro1 = CBool(linha("bloqueia_filtro1"))
                ConfigTela.BloqueiaFiltro2 = CBool(linha("bloqueia_filtro2"))
                ConfigTela.BloqueiaFiltro3 = CBool(linha("bloqueia_filtro3"))
                ConfigTela.BloqueiaFiltro4 = CBool(linha("bloqueia_filtro4"))
                ConfigTela.BloqueiaFiltro5 = CBool(linha("bloqueia_filtro5"))

                lista.Add(ConfigTela)
            Next
        End Using

        Return lista
    End Function

    Public Function RetornaConfigTela(ClassificacaoID As Integer) As stuConfigTela
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        Dim Config As New stuConfigTela
        ' ClassificacaoID is an Integer, so only its digits reach the SQL text; for example, 12
        ' gives "where classificacao_id = 12".
        Using DtT As DataTable = xDB.RetornaTabela("select * from telas_pessoas where classificacao_id = " & ClassificacaoID.ToString, 0)
            ' Only the first row is read. With no row the default structure comes back: ID 0,
            ' Color.Empty and every flag False.
            If DtT.Rows.Count > 0 Then
                Config.ClassificacaoID = CInt(DtT.Rows(0)("classificacao_id"))

                If DtT.Rows(0)("cor_fundo_tela") IsNot DBNull.Value Then
                    Config.CorFundoTela = System.Drawing.Color.FromArgb(CInt(DtT.Rows(0)("cor_fundo_tela")))
                End If

                Config.BloqueiaFiltro1 = CBool(DtT.Rows(0)("bloqueia_filtro1"))
                Config.BloqueiaFiltro2 = CBool(DtT.Rows(0)("bloqueia_filtro2"))
                Config.BloqueiaFiltro3 = CBool(DtT.Rows(0)("bloqueia_filtro3"))
                Config.BloqueiaFiltro4 = CBool(DtT.Rows(0)("bloqueia_filtro4"))
                Config.BloqueiaFiltro5 = CBool(DtT.Rows(0)("bloqueia_filtro5"))
            End If
        End Using

        Return Config
    End Function

End Class
