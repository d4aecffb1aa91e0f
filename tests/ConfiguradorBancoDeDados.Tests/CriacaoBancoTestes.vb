Imports System.IO
Imports System.Reflection
Imports ConfiguradorBancoDeDados
Imports FirebirdSql.Data.FirebirdClient
Imports Galnelia.Comum
Imports Xunit

''' <summary>
''' The wizard's create step (frmASSISTENTE Iniciar): frmEXEC_SCRIPT run as the wizard runs it, on a new
''' Firebird database file. Needs a display (xvfb-run) and MONO_IOMAP=all for the script paths.
''' </summary>
Public Class CriacaoBancoTestes

    Private Shared Function Dados(ByVal Arquivo As String) As ConexaoBancoDeDados.stuCONFIG_BANCO
        Dim d As New ConexaoBancoDeDados.stuCONFIG_BANCO
        d.TipoBancoDados = TiposBancoDeDados.FirebirdServer
        d.NomeServidor = "localhost"
        d.Usuario = "SYSDBA"
        ' If only falls back when the variable is Nothing, so a set but empty FB_PASSWORD gives an
        ' empty password here, unlike BancoTeste.Senha.
        d.Senha = If(Environment.GetEnvironmentVariable("FB_PASSWORD"), "masterkey")
        d.NomeBanco = Arquivo
        Return d
    End Function

    ''' <summary>The session as frmASSISTENTE.CarregaVariavelConexao makes it, then the automatic run.
    ''' The scripts are read from PastaPrograma (InformaAcao puts the program folder there).</summary>
    Private Shared Function CriaBanco(ByVal PastaPrograma As String, ByVal d As ConexaoBancoDeDados.stuCONFIG_BANCO, ByRef Sessao As Sessao) As Boolean
        ' Sessao is ByRef so that the first test can query the new database with it afterward.
        Sessao = New Sessao
        Sessao.CaminhoApp = PastaPrograma & "\"
        Sessao.TipoBancoDeDados = d.TipoBancoDados
        Sessao.ConexaoBancoDeDados = New ConexaoBancoDeDados(Sessao).RetornaStringConexao(d, True)
        Using frm As New frmEXEC_SCRIPT
            frm.InformaAcao(Sessao, frmEXEC_SCRIPT.TAcao.CriarBanco, d)
            ' Overwrites the private CaminhoAPP after InformaAcao, so the scripts are read from
            ' PastaPrograma. The failing test depends on this to use its own scripts.
            GetType(frmEXEC_SCRIPT).GetField("CaminhoAPP", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(frm, PastaPrograma & "\")
            ' Set before ShowDialog so the run starts without a click. ShowDialog returns only
            ' after the form closes.
            frm.IniciarExecucaoAutomatica = True
            frm.ShowDialog()
            ' Read while frm is still alive, before the Using block disposes it.
            Return frm.CriouBancoComSucesso
        End Using
    End Function

    Private Shared Sub ApagaBanco(ByVal Arquivo As String)
        ' Clears pooled connections first so the file is not held open. The Exists check covers a
        ' run that never created it.
        FbConnection.ClearAllPools()
        If File.Exists(Arquivo) Then File.Delete(Arquivo)
    End Sub

    <Fact>
    Public Sub CriaBancoFirebirdComOsScriptsDoPrograma()
        Dim Pasta As String = Path.GetDirectoryName(GetType(frmEXEC_SCRIPT).Assembly.Location)
        ' The scripts must be copied beside the configurator's assembly. Otherwise creation cannot
        ' work, and this assert fails first with a clearer cause.
        Assert.True(File.Exists(Path.Combine(Pasta, "scripts", "Firebird", "1 - criacao FIREBIRD.sql")))
        Dim Arquivo As String = "/var/lib/firebird/3.0/data/cfg_teste_" & Guid.NewGuid.ToString("N") & ".fdb"
        Dim Sessao As Sessao = Nothing
        Try
            Assert.True(CriaBanco(Pasta, Dados(Arquivo), Sessao))
            ' the query frmCONFIG's "Testar conexão" makes
            Assert.True(modPUBLICO.Cria_Database(Sessao).RetornaTabela("select valor from configs", 1).Columns.Contains("valor"))
        Finally
            ApagaBanco(Arquivo)
        End Try
    End Sub

    <Fact>
    Public Sub ComandoInvalidoNoScriptFazACriacaoFalhar()
        Dim Pasta As String = Path.Combine(Path.GetTempPath(), "cfg_teste_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(Pasta, "scripts", "Firebird"))
        ' The table is created, then the insert names a table that does not exist, so only the
        ' second command fails.
        File.WriteAllText(Path.Combine(Pasta, "scripts", "Firebird", "1 - criacao FIREBIRD.sql"),
                          "CREATE TABLE configs (valor VARCHAR(50));" & vbCrLf & "INSERT INTO tabela_inexistente VALUES (1);" & vbCrLf)
        ' An empty second script means the only error that can fail creation is the one in the
        ' first script.
        File.WriteAllText(Path.Combine(Pasta, "scripts", "Firebird", "2 - atualiza FIREBIRD.sql"), "")
        Dim Arquivo As String = "/var/lib/firebird/3.0/data/cfg_teste_" & Guid.NewGuid.ToString("N") & ".fdb"
        Try
            ' Nothing is passed to the ByRef Sessao because this test never uses the session.
            Assert.False(CriaBanco(Pasta, Dados(Arquivo), Nothing))
        Finally
            ApagaBanco(Arquivo)
            ' Deletes the temporary script folder and everything written into it.
            Directory.Delete(Pasta, True)
        End Try
    End Sub

End Class
