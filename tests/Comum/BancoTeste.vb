' Shared by the test projects (each links it with <Compile Include="..\Comum\BancoTeste.vb" />):
' a new Firebird database made from the configurator's own scripts, as the configurator makes it.
Imports Galnelia.DBA

Public Module BancoTeste

    Public Function Senha() As String
        Dim s As String = Environment.GetEnvironmentVariable("FB_PASSWORD")
        Return If(String.IsNullOrEmpty(s), "masterkey", s)
    End Function

    Public Function ArquivoNovo(ByVal nome As String) As String
        Return "/var/lib/firebird/3.0/data/" & nome & "_" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".fdb"
    End Function

    Public Function StringConexao(ByVal arquivo As String) As String
        Return "Database=" & arquivo & ";Datasource=localhost;User=SYSDBA;Password=" & Senha() & ";Charset=WIN1252"
    End Function

    Public Function PastaScripts() As String
        Dim d As New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until d Is Nothing OrElse IO.Directory.Exists(IO.Path.Combine(d.FullName, "ConfiguradorBancoDeDados"))
            d = d.Parent
        Loop
        Return IO.Path.Combine(d.FullName, "ConfiguradorBancoDeDados", "src", "scripts", "Firebird")
    End Function

    ''' <summary>Creates a new database from both scripts and returns its connection string; any script error fails.</summary>
    Public Function CriaBanco(ByVal nome As String) As String
        Dim arquivo As String = ArquivoNovo(nome)
        Dim db As New clsFIREBIRD(StringConexao(arquivo))
        Dim erros As New List(Of String)
        AddHandler db.Mensagem, Sub(c As String, d As String, e As Boolean)
                                    If e Then erros.Add(d & " :: " & c)
                                End Sub
        For Each s As String In {"1 - criacao FIREBIRD.sql", "2 - atualiza FIREBIRD.sql"}
            db.ExecutaScript(IO.File.ReadAllText(IO.Path.Combine(PastaScripts(), s), Text.Encoding.Default), arquivo)
        Next
        If erros.Count > 0 Then Throw New Exception(String.Join(vbLf, erros))
        Return StringConexao(arquivo)
    End Function

    ''' <summary>Runs an insert that ends in "returning id" and gives back the id.</summary>
    Public Function Insere(ByVal conexao As String, ByVal sql As String) As Integer
        Using c As New FirebirdSql.Data.FirebirdClient.FbConnection(conexao)
            c.Open()
            Using cmd As New FirebirdSql.Data.FirebirdClient.FbCommand(sql, c)
                Return CInt(cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    Public Sub ApagaBanco(ByVal conexao As String)
        FirebirdSql.Data.FirebirdClient.FbConnection.ClearAllPools()
        FirebirdSql.Data.FirebirdClient.FbConnection.DropDatabase(conexao)
    End Sub

End Module
