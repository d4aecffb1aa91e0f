Imports System.IO
Imports Galnelia.Comum
Imports Xunit

''' <summary>conexao_db.ini as the configurator writes it and every program reads it.</summary>
Public Class ConexaoBancoDeDadosTestes

    <Fact>
    Public Sub ArquivoIniIdaEVoltaEStringConexaoFirebird()
        ' The GUID in the file name gives each run its own file, so parallel or repeated runs
        ' never read each other's configuration.
        Dim Arquivo As String = Path.Combine(Path.GetTempPath(), "conexao_db_" & Guid.NewGuid.ToString("N") & ".ini")
        Dim Sessao As New Sessao
        Dim Conexao As New ConexaoBancoDeDados(Sessao)
        Dim Dados As New ConexaoBancoDeDados.stuCONFIG_BANCO
        Dados.TipoBancoDados = TiposBancoDeDados.FirebirdServer
        Dados.NomeServidor = "localhost"
        Dados.SQLServerAutenticacaoWindows = False
        Dados.Usuario = "SYSDBA"
        Dados.Senha = "s3nh@:x"
        Dados.NomeBanco = "/var/lib/firebird/3.0/data/academia.fdb"
        Try
            Conexao.SalvaArquivo(Dados, Arquivo)

            Dim Texto As String = File.ReadAllText(Arquivo)
            Assert.Contains("TIPO_BANCO: FIREBIRD SERVER", Texto)
            Assert.DoesNotContain("s3nh@", Texto)

            Dim Lido As ConexaoBancoDeDados.stuCONFIG_BANCO = Conexao.CarregaArquivo(Arquivo)
            Assert.Equal(TiposBancoDeDados.FirebirdServer, Lido.TipoBancoDados)
            Assert.Equal("localhost", Lido.NomeServidor)
            Assert.False(Lido.SQLServerAutenticacaoWindows)
            Assert.Equal("SYSDBA", Lido.Usuario)
            Assert.Equal("s3nh@:x", Lido.Senha)
            Assert.Equal("/var/lib/firebird/3.0/data/academia.fdb", Lido.NomeBanco)

            ' The comparison is on the exact string, so key order matters: Database from
            ' NomeBanco, Datasource from NomeServidor, then User and Password, with Charset fixed
            ' at WIN1252.
            Assert.Equal("Database=/var/lib/firebird/3.0/data/academia.fdb;Datasource=localhost;User=SYSDBA;Password=s3nh@:x;Charset=WIN1252",
                         Conexao.RetornaStringConexao(Lido))
        Finally
            ' In Finally, so the temporary file is deleted even when an assertion fails.
            File.Delete(Arquivo)
        End Try
    End Sub

    ''' <summary>
    ''' A single stuCONFIG_BANCO is reused for three engines, and each step changes only the fields
    ''' that engine reads.
    ''' </summary>
    <Fact>
    Public Sub StringConexaoDasOutrasEngines()
        Dim Sessao As New Sessao
        Sessao.CaminhoApp = "/opt/academia"
        Dim Conexao As New ConexaoBancoDeDados(Sessao)

        ' no ini: SQL Server with Windows authentication
        Dim Dados As ConexaoBancoDeDados.stuCONFIG_BANCO = Conexao.CarregaArquivo(IO.Path.Combine(IO.Path.GetTempPath(), "nao_existe.ini"))
        ' A missing file still returns data: the defaults are SQL Server with Windows
        ' authentication, so the string has Integrated Security and no user or password.
        Assert.Equal(TiposBancoDeDados.SQLServer, Dados.TipoBancoDados)
        Dados.NomeServidor = "srv"
        Dados.NomeBanco = "academia"
        Assert.Equal("Data Source=srv;Integrated Security=True;Initial Catalog=academia", Conexao.RetornaStringConexao(Dados))

        ' Oracle never names a database
        Dados.TipoBancoDados = TiposBancoDeDados.OracleMS
        ' With Windows authentication off, User ID and Password appear, while NomeBanco
        ' ("academia") is still set but left out of the Oracle string.
        Dados.SQLServerAutenticacaoWindows = False
        Dados.Usuario = "u"
        Dados.Senha = "p"
        Assert.Equal("Data Source=srv;User ID=u;Password=p", Conexao.RetornaStringConexao(Dados))

        ' SQL Server CE: the file is relative to the program folder
        Dados.TipoBancoDados = TiposBancoDeDados.SQLServerCE
        Dados.NomeServidor = "academia.sdf"
        ' CaminhoApp and the file name are joined with a literal backslash, giving
        ' "/opt/academia\academia.sdf" whatever path separator the OS uses.
        Assert.Equal("Data Source=/opt/academia\academia.sdf", Conexao.RetornaStringConexao(Dados))
    End Sub

    <Fact>
    Public Sub StringConexaoComSenhaComPontoEVirgula()
        Dim Conexao As New ConexaoBancoDeDados(New Sessao)
        Dim Dados As New ConexaoBancoDeDados.stuCONFIG_BANCO
        Dados.TipoBancoDados = TiposBancoDeDados.FirebirdServer
        Dados.NomeServidor = "localhost"
        Dados.Usuario = "SYSDBA"
        Dados.Senha = "ab;c=d"
        Dados.NomeBanco = "/var/lib/firebird/3.0/data/academia.fdb"

        ' DbConnectionStringBuilder parses the string by the standard rules, so the password
        ' "ab;c=d" comes back whole only if RetornaStringConexao quotes or escapes it, and Charset
        ' must still read as its own key.
        Dim Lida As New System.Data.Common.DbConnectionStringBuilder()
        Lida.ConnectionString = Conexao.RetornaStringConexao(Dados)
        Assert.Equal("ab;c=d", CStr(Lida("Password")))
        Assert.Equal("WIN1252", CStr(Lida("Charset")))
    End Sub

End Class
