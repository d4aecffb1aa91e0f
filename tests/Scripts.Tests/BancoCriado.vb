''' <summary>
''' A new Firebird database made as the configurator makes it (tests/Comum/BancoTeste.vb: both scripts through
''' clsFIREBIRD.ExecutaScript, any error reported by a script fails its creation); dropped at the end.
''' </summary>
Public Class BancoCriado
    Implements IDisposable

    Public ReadOnly Raiz As String = IO.Path.GetFullPath(IO.Path.Combine(BancoTeste.PastaScripts(), "..", "..", "..", ".."))
    Public ReadOnly Conexao As String = BancoTeste.CriaBanco("scripts_teste")

    Public Sub Dispose() Implements IDisposable.Dispose
        BancoTeste.ApagaBanco(Conexao)
    End Sub

End Class
