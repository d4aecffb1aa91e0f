Imports Galnelia.Comum
Imports Xunit

Public Class RegrasTestes

    ''' <summary>The 16-character device display.</summary>
    <Fact>
    Public Sub CentralizaTextoNoVisor()
        Assert.Equal("       ABC      ", modPUBLICO.CentralizaTexto(" ABC ", 16))
        Assert.Equal("      ABCD      ", modPUBLICO.CentralizaTexto("ABCD", 16))
        Assert.Equal("1234567890123456", modPUBLICO.CentralizaTexto("12345678901234567890", 16))
    End Sub

    ''' <summary>The amount in words on receipts.</summary>
    <Fact>
    Public Sub NumeroParaExtenso()
        Dim e As New NumeroExtenso(New Sessao)
        Assert.Equal("mil duzentos e trinta e quatro reais e cinquenta e seis centavos", e.NumeroParaExtenso(1234.56D))
        Assert.Equal("um real e um centavo", e.NumeroParaExtenso(1.01D))
        Assert.Equal("cem reais", e.NumeroParaExtenso(100D))
        Assert.Equal("dois mil cento e dez reais", e.NumeroParaExtenso(2110D))
        Assert.Equal("um milhão de reais", e.NumeroParaExtenso(1000000D))
        Assert.Equal("cinquenta centavos", e.NumeroParaExtenso(0.5D))
    End Sub

    ''' <summary>An amount typed with the thousands point in the payment and cheque screens (Brazilian culture).</summary>
    <Fact>
    Public Sub AcertaSeparadorComPontoDeMilhar()
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Try
            Assert.Equal("1234,56", modPUBLICO.AcertaSeparador("1.234,56"))
            Assert.Equal("3,50", modPUBLICO.AcertaSeparador("3.5"))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    ''' <summary>The disk serial the registration screen shows: without kernel32's call, the failed lookup's zeros.</summary>
    <Fact>
    Public Sub SerialHDSemAChamadaDoWindows()
        Assert.Equal("0000000000", modPUBLICO.Serial_HD(IO.Path.GetTempPath()))
    End Sub

End Class
