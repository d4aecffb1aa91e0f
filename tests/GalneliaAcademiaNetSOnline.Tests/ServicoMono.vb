Imports System.IO
Imports Galnelia.Comum

''' <summary>
''' A service as the README runs it here: mono-service (MONO_IOMAP=all) in a folder with the programs of bin/
''' and the conexao_db.ini of a test database, written by ConexaoBancoDeDados.SalvaArquivo.
''' </summary>
Public Class ServicoMono
    Implements IDisposable

    Public ReadOnly Pasta As String
    Private ReadOnly Exe As String
    Private ReadOnly Trava As String
    Private pid As Integer

    Public Sub New(ByVal NomeExe As String, ByVal Conexao As String)
        Exe = NomeExe
        Pasta = Path.Combine(Path.GetTempPath(), Path.GetFileNameWithoutExtension(NomeExe) & "_" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Trava = Path.Combine(Pasta, "servico.lock")
        Directory.CreateDirectory(Pasta)

        Dim bin As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", ".."))
        ' Only the programs and libraries: logs and conexao_db.ini of other runs stay in bin/.
        For Each arquivo As String In Directory.GetFiles(bin)
            If {".exe", ".dll", ".config"}.Contains(Path.GetExtension(arquivo).ToLower) Then
                File.Copy(arquivo, Path.Combine(Pasta, Path.GetFileName(arquivo)))
            End If
        Next

        Dim partes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each parte As String In Conexao.Split(";"c)
            Dim i As Integer = parte.IndexOf("="c)
            If i > 0 Then partes(parte.Substring(0, i)) = parte.Substring(i + 1)
        Next
        Dim cfg As New ConexaoBancoDeDados.stuCONFIG_BANCO
        cfg.TipoBancoDados = TiposBancoDeDados.FirebirdServer
        cfg.NomeServidor = partes("Datasource")
        cfg.Usuario = partes("User")
        cfg.Senha = partes("Password")
        cfg.NomeBanco = partes("Database")
        Call New ConexaoBancoDeDados(New Sessao()).SalvaArquivo(cfg, Path.Combine(Pasta, "conexao_db.ini"))
    End Sub

    Public Sub Inicia()
        Dim info As New ProcessStartInfo("mono-service", "-l:" & Trava & " -d:" & Pasta & " " & Path.Combine(Pasta, Exe))
        info.UseShellExecute = False
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Process.Start(info).WaitForExit()
    End Sub

    ''' <summary>The service's process, by the pid that mono-service writes in the lock file (and deletes when it ends).</summary>
    Public Function Processo() As Process
        If pid = 0 Then
            For i As Integer = 1 To 50
                If File.Exists(Trava) AndAlso Integer.TryParse(File.ReadAllText(Trava).Trim(), pid) Then Exit For
                Threading.Thread.Sleep(100)
            Next
        End If
        If pid = 0 OrElse Not Directory.Exists("/proc/" & pid.ToString) Then Return Nothing
        Return Process.GetProcessById(pid)
    End Function

    ''' <summary>TERM to the lock file's pid: mono-service calls OnStop. True when the process ends in time.</summary>
    Public Function Para(ByVal Segundos As Integer) As Boolean
        Dim p As Process = Processo()
        If p Is Nothing Then Return True
        Process.Start("kill", "-TERM " & p.Id.ToString).WaitForExit()
        ' The process is not a child of this one (mono-service goes to the background): waits for its /proc to go away.
        For i As Integer = 1 To Segundos * 10
            If Not Directory.Exists("/proc/" & p.Id.ToString) Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    Public Function Log(ByVal Nome As String) As String
        Dim arquivo As String = Path.Combine(Pasta, Nome)
        Return If(File.Exists(arquivo), File.ReadAllText(arquivo), "")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim p As Process = Processo()
        If p IsNot Nothing Then p.Kill()
        Try
            Directory.Delete(Pasta, True)
        Catch ex As IOException
        End Try
    End Sub

    ''' <summary>
    ''' OnStart reads (and corrects) the date format of the default profile in Mono's registry
    ''' (/etc/mono/registry/Users): without the value, the service stops. Writes the value only if it is missing.
    ''' </summary>
    Public Shared Sub GaranteFormatoData()
        Const chave As String = "HKEY_USERS\.DEFAULT\Control Panel\International"
        If Microsoft.Win32.Registry.GetValue(chave, "sShortDate", Nothing) Is Nothing Then
            Microsoft.Win32.Registry.SetValue(chave, "sShortDate", "dd/MM/yyyy")
            ' Mono writes the registry to disk 3 s after the change; only then does the service read it.
            Threading.Thread.Sleep(4000)
        End If
    End Sub

End Class
