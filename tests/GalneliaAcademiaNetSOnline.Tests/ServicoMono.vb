Imports System.IO
Imports Galnelia.Comum

''' <summary>
''' Um serviço como o README o roda aqui: mono-service (MONO_IOMAP=all) numa pasta com os programas de bin/
''' e o conexao_db.ini de um banco de teste, gravado por ConexaoBancoDeDados.SalvaArquivo.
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
        ' Só os programas e bibliotecas: logs e conexao_db.ini de outras execuções ficam em bin/.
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

    ''' <summary>O processo do serviço, pelo pid que o mono-service grava na trava (e apaga ao terminar).</summary>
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

    ''' <summary>TERM ao pid da trava: o mono-service chama OnStop. True quando o processo termina no prazo.</summary>
    Public Function Para(ByVal Segundos As Integer) As Boolean
        Dim p As Process = Processo()
        If p Is Nothing Then Return True
        Process.Start("kill", "-TERM " & p.Id.ToString).WaitForExit()
        ' O processo não é filho deste (o mono-service vai para o fundo): espera o /proc dele sumir.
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
    ''' OnStart lê (e corrige) o formato de data do perfil padrão no registro do Mono
    ''' (/etc/mono/registry/Users): sem o valor, o serviço para. Grava o valor só se faltar.
    ''' </summary>
    Public Shared Sub GaranteFormatoData()
        Const chave As String = "HKEY_USERS\.DEFAULT\Control Panel\International"
        If Microsoft.Win32.Registry.GetValue(chave, "sShortDate", Nothing) Is Nothing Then
            Microsoft.Win32.Registry.SetValue(chave, "sShortDate", "dd/MM/yyyy")
            ' O Mono grava o registro em disco 3 s depois da alteração; só então o serviço o lê.
            Threading.Thread.Sleep(4000)
        End If
    End Sub

End Class
