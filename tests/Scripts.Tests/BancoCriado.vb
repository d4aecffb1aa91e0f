Imports System.IO
Imports System.Text
Imports FirebirdSql.Data.FirebirdClient
Imports Galnelia.DBA

''' <summary>
''' A new Firebird database made as the configurator makes it: both Firebird scripts of 006, read as
''' frmEXEC_SCRIPT reads them, run through clsFIREBIRD.ExecutaScript; dropped at the end.
''' </summary>
Public Class BancoCriado
    Implements IDisposable

    Public ReadOnly Raiz As String
    Public ReadOnly Conexao As String
    Public ReadOnly Arquivo As String
    Public ReadOnly Erros As New List(Of String)

    Public Sub New()
        Raiz = AppDomain.CurrentDomain.BaseDirectory
        While Not Directory.Exists(Path.Combine(Raiz, "006_ConfiguradorBancoDeDados"))
            Raiz = Path.GetDirectoryName(Raiz.TrimEnd(Path.DirectorySeparatorChar))
        End While
        Dim Senha As String = If(Environment.GetEnvironmentVariable("FB_PASSWORD"), "masterkey")
        Arquivo = "/var/lib/firebird/3.0/data/scripts_teste_" & Guid.NewGuid.ToString("N") & ".fdb"
        Conexao = "Database=" & Arquivo & ";Datasource=localhost;User=SYSDBA;Password=" & Senha & ";Charset=WIN1252"
        Dim Pasta As String = Path.Combine(Raiz, "006_ConfiguradorBancoDeDados", "src", "scripts", "Firebird")
        For Each Nome As String In {"1 - criacao FIREBIRD.sql", "2 - atualiza FIREBIRD.sql"}
            Dim db As New clsFIREBIRD(Conexao)
            AddHandler db.Mensagem, Sub(c, d, e) If e Then Erros.Add(Nome & ": " & d & " | " & c)
            db.ExecutaScript(File.ReadAllText(Path.Combine(Pasta, Nome), Encoding.Default), Arquivo)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        FbConnection.ClearAllPools()
        Try
            FbConnection.DropDatabase(Conexao)
        Catch
        End Try
    End Sub

End Class
