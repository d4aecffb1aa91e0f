Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Public Class ConexaoBancoDeDados

    Private mSessao As Sessao

#Region "BANCO MOVENDDO Tabelas de outros - DLL"

    Private Const minhaChave As String = "SecDB"

    Structure stuCONFIG_BANCO
        Dim TipoBancoDados As TiposBancoDeDados
        Dim NomeServidor As String
        Dim SQLServerAutenticacaoWindows As Boolean
        Dim Usuario As String
        Dim Senha As String
        Dim NomeBanco As String
    End Structure

#End Region

#Region "DLLWeb BANCO  - Le configurações Arquivo SecDB.Sec"

    ''' <summary>
    ''' Reads "KEY: value" lines into the structure. It starts from SQL Server with Windows
    ''' authentication, so a missing file or missing keys still return those two defaults, while the
    ''' text fields stay Nothing.
    ''' </summary>
    Public Function CarregaArquivo(ByVal NomeArquivo As String) As stuCONFIG_BANCO
        Dim Retorno As New stuCONFIG_BANCO

        Retorno.TipoBancoDados = TiposBancoDeDados.SQLServer
        Retorno.SQLServerAutenticacaoWindows = True

        If File.Exists(NomeArquivo) Then
            Dim xArq As StreamReader = Nothing
            ' Any exception ends the read and is not passed on, for example a known key line with
            ' no colon or a SENHA that does not decrypt. Fields parsed before it keep their
            ' values, and the function still returns the structure.
            Try
                xArq = New StreamReader(NomeArquivo)
                Dim xLinha As String
                Dim xCampos() As String
                Dim xContCampos As Integer

                While Not xArq.EndOfStream
                    xLinha = xArq.ReadLine
                    ' Only the first colon separates key from value, and the later pieces are
                    ' joined back. For example, "SERVIDOR: host:1521" splits into "SERVIDOR", "
                    ' host" and "1521", is rebuilt as " host:1521" and is trimmed to "host:1521".
                    xCampos = xLinha.Split(":"c)
                    For xContCampos = 2 To xCampos.Length - 1
                        xCampos(1) &= ":" & xCampos(xContCampos)
                    Next

                    ' Keys and TIPO_BANCO values are matched after trimming and upper-casing.
                    ' Blank and unknown lines fall through, and an unrecognised TIPO_BANCO value
                    ' keeps the type already set.
                    Select Case xCampos(0).Trim.ToUpper
                        Case "TIPO_BANCO"
                            Select Case xCampos(1).Trim.ToUpper
                                Case "SQL SERVER"
                                    Retorno.TipoBancoDados = TiposBancoDeDados.SQLServer
                                Case "ORACLE CLIENT"
                                    Retorno.TipoBancoDados = TiposBancoDeDados.NativeOracle10
                                Case "ORACLE MS"
                                    Retorno.TipoBancoDados = TiposBancoDeDados.OracleMS
                                Case "FIREBIRD SERVER"
                                    Retorno.TipoBancoDados = TiposBancoDeDados.FirebirdServer
                                Case "SQL SERVER CE"
                                    Retorno.TipoBancoDados = TiposBancoDeDados.SQLServerCE
                            End Select
                        Case "SERVIDOR"
                            Retorno.NomeServidor = xCampos(1).Trim
                        Case "SQLSERVER_AUTENTICACAO_WINDOWS"
                            ' Only "SIM", in any case, turns Windows authentication on. Any other
                            ' value, including an empty one, turns it off.
                            If xCampos(1).Trim.ToUpper = "SIM" Then
                                Retorno.SQLServerAutenticacaoWindows = True
                            Else
                                Retorno.SQLServerAutenticacaoWindows = False
                            End If
                        Case "USUARIO"
                            Retorno.Usuario = xCampos(1).Trim
                        Case "SENHA"
                            ' The stored value is the Base64 text written by SalvaArquivo through
                            ' EncryptData. An empty value decodes to an empty password.
                            xCampos(1) = DecryptData(xCampos(1).Trim)
                            Retorno.Senha = xCampos(1)
                        Case "NOME_BANCO"
                            Retorno.NomeBanco = xCampos(1).Trim
                    End Select
                End While
                xArq.Close()
                xArq.Dispose()

                xArq = Nothing
                GC.Collect()
            Catch ex As Exception

            Finally
                If xArq IsNot Nothing Then xArq.Dispose()
            End Try
        End If

        ' CE strings use only a data source, so the database file name moves into NomeServidor,
        ' where RetornaStringConexao puts the application path in front of it. For example,
        ' "NOME_BANCO: dados.sdf" ends as NomeServidor "dados.sdf" and NomeBanco "".
        If Retorno.TipoBancoDados = TiposBancoDeDados.SQLServerCE Then
            Retorno.NomeServidor = Retorno.NomeBanco
            Retorno.NomeBanco = ""
        End If

        Return Retorno
    End Function

#End Region

#Region "Função Antiga para Gravar as Configurações no arquivo SECDB.Sec"
    ''' <summary>
    ''' Writes the same "KEY: value" layout that CarregaArquivo parses, replacing any existing file.
    ''' Errors are rethrown after the writer is disposed in Finally.
    ''' </summary>
    Public Sub SalvaArquivo(ByVal DadosArquivo As stuCONFIG_BANCO, ByVal NomeArquivo As String)
        Dim xArq As StreamWriter = Nothing
        Try
            xArq = New StreamWriter(NomeArquivo)

            ' A type outside these five writes no TIPO_BANCO line, so a later CarregaArquivo falls
            ' back to SQL Server.
            Select Case DadosArquivo.TipoBancoDados
                Case TiposBancoDeDados.SQLServer
                    xArq.WriteLine("TIPO_BANCO: SQL SERVER")
                Case TiposBancoDeDados.NativeOracle10
                    xArq.WriteLine("TIPO_BANCO: ORACLE CLIENT")
                Case TiposBancoDeDados.OracleMS
                    xArq.WriteLine("TIPO_BANCO: ORACLE MS")
                Case TiposBancoDeDados.FirebirdServer
                    xArq.WriteLine("TIPO_BANCO: FIREBIRD SERVER")
                Case TiposBancoDeDados.SQLServerCE
                    xArq.WriteLine("TIPO_BANCO: SQL SERVER CE")
            End Select
            xArq.WriteLine("SERVIDOR: " & DadosArquivo.NomeServidor)

            If DadosArquivo.SQLServerAutenticacaoWindows Then
                xArq.WriteLine("SQLSERVER_AUTENTICACAO_WINDOWS: SIM")
            Else
                xArq.WriteLine("SQLSERVER_AUTENTICACAO_WINDOWS: NAO")
            End If
            xArq.WriteLine("USUARIO: " & DadosArquivo.Usuario)
            ' DadosArquivo is a structure passed ByVal, so encrypting Senha here changes only this
            ' local copy and the caller keeps the plain password.
            DadosArquivo.Senha = EncryptData(DadosArquivo.Senha)
            xArq.WriteLine("SENHA: " & DadosArquivo.Senha)
            xArq.WriteLine("NOME_BANCO: " & DadosArquivo.NomeBanco)

            xArq.Close()
            xArq.Dispose()

            xArq = Nothing
            GC.Collect()
        Catch ex As Exception
            Throw
        Finally
            If xArq IsNot Nothing Then xArq.Dispose()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Builds a connection string for the configured provider. For example, SQL Server with Windows
    ''' authentication gives "Data Source=srv;Integrated Security=True;Initial Catalog=db", and
    ''' passing SemBancoDefinido drops the catalog part.
    ''' </summary>
    Public Function RetornaStringConexao(ByVal DadosConfig As stuCONFIG_BANCO,
                                         Optional ByVal SemBancoDefinido As Boolean = False) As String
        Dim xRetorno As New StringBuilder

        ' Oracle types never get an Initial Catalog, whatever the caller passed. Reassigning the
        ' ByVal parameter affects only this call.
        If DadosConfig.TipoBancoDados = TiposBancoDeDados.NativeOracle10 Or DadosConfig.TipoBancoDados = TiposBancoDeDados.OracleMS Then
            SemBancoDefinido = True
        End If

        ' For example, this gives "Database=db;Datasource=srv;User=u;Password=p;Charset=WIN1252",
        ' with the password quoted by FormataValorConexao when needed.
        If DadosConfig.TipoBancoDados = TiposBancoDeDados.FirebirdServer Then
            xRetorno.Append("Database=")
            xRetorno.Append(DadosConfig.NomeBanco)
            xRetorno.Append(";Datasource=")
            xRetorno.Append(DadosConfig.NomeServidor)
            xRetorno.Append(";User=")
            xRetorno.Append(DadosConfig.Usuario)
            xRetorno.Append(";Password=")
            xRetorno.Append(FormataValorConexao(DadosConfig.Senha))
            xRetorno.Append(";Charset=WIN1252")
        Else
            xRetorno.Append("Data Source=")
            ' For CE the data source is the application path from the session followed by the file
            ' name that CarregaArquivo moved into NomeServidor. No credentials or catalog are
            ' added.
            If DadosConfig.TipoBancoDados = TiposBancoDeDados.SQLServerCE Then
                xRetorno.Append(mSessao.CaminhoApp)
            End If
            xRetorno.Append(DadosConfig.NomeServidor)
            ' Windows authentication wins over user and password. With it off, User ID and
            ' Password are written even when they are Nothing, which appends empty text.
            If DadosConfig.SQLServerAutenticacaoWindows And (DadosConfig.TipoBancoDados <> TiposBancoDeDados.SQLServerCE) Then
                xRetorno.Append(";Integrated Security=True")
            ElseIf DadosConfig.TipoBancoDados <> TiposBancoDeDados.SQLServerCE Then
                xRetorno.Append(";User ID=")
                xRetorno.Append(DadosConfig.Usuario)
                xRetorno.Append(";Password=")
                xRetorno.Append(FormataValorConexao(DadosConfig.Senha))
            End If

            If Not SemBancoDefinido And (DadosConfig.TipoBancoDados <> TiposBancoDeDados.SQLServerCE) Then
                xRetorno.Append(";Initial Catalog=")
                xRetorno.Append(DadosConfig.NomeBanco)
            End If
        End If

        Return xRetorno.ToString
    End Function


    ''' <summary>
    ''' Quotes a value only when it holds ; = " or ', doubling inner double quotes. For example,
    ''' ab;c becomes "ab;c" and a"b becomes "a""b". Other values, and Nothing, are returned
    ''' unchanged.
    ''' </summary>
    Private Function FormataValorConexao(ByVal xValor As String) As String
        If xValor Is Nothing OrElse xValor.IndexOfAny(New Char() {";"c, "="c, """"c, "'"c}) < 0 Then Return xValor
        Return """" & xValor.Replace("""", """""") & """"
    End Function

    Public Sub New(ByVal xSessao As Sessao)
        mSessao = xSessao
    End Sub

#Region "Métodos Criptografia"
    Private Function EncryptData(xDATA As String) As String

        ' A VB comparison with "" is also True for Nothing, so a missing password is saved as an
        ' empty SENHA and read back as empty.
        If xDATA = "" Then Return ""

        Dim cryptoServ As New TripleDESCryptoServiceProvider()
        Dim md5Hasher As New MD5CryptoServiceProvider()

        ' MD5 yields 16 bytes, which TripleDES takes as a two-part key. DecryptData derives the
        ' same key the same way, which is what lets saved values round-trip.
        cryptoServ.Key = md5Hasher.ComputeHash(Encoding.ASCII.GetBytes(minhaChave))

        ' ECB with the provider's default PKCS7 padding rounds the input up to whole 8-byte
        ' blocks. A 5-byte password gives 8 cipher bytes, which become 12 Base64 characters;
        ' Base64 has no colon, so the file parser keeps it intact.
        cryptoServ.Mode = CipherMode.ECB
        Dim encrypter As ICryptoTransform = cryptoServ.CreateEncryptor

        Dim ssn As New ASCIIEncoding
        Dim plaintext() As Byte = Encoding.UTF8.GetBytes(xDATA)

        Dim ciphertext() As Byte = encrypter.TransformFinalBlock(plaintext, 0, plaintext.Length)

        Return Convert.ToBase64String(ciphertext)

    End Function

    Private Function DecryptData(xDATA As String) As String
        If xDATA = "" Then Return ""

        Dim decrypter As ICryptoTransform

        Dim cryptoServ As New TripleDESCryptoServiceProvider()

        Dim md5Hasher As New MD5CryptoServiceProvider()
        cryptoServ.Key = md5Hasher.ComputeHash(Encoding.ASCII.GetBytes(minhaChave))

        cryptoServ.Mode = CipherMode.ECB

        decrypter = cryptoServ.CreateDecryptor

        ' Text that is not Base64, or bytes that do not decrypt with this key, throw here. In
        ' CarregaArquivo that ends the read.
        Dim ciphertext() As Byte = Convert.FromBase64String(xDATA)
        Dim plaintext() As Byte = decrypter.TransformFinalBlock(ciphertext, 0, ciphertext.Length)

        ' Uses UTF-8 to mirror EncryptData, so non-ASCII passwords round-trip.
        Return Encoding.UTF8.GetString(plaintext)

    End Function

#End Region

End Class
