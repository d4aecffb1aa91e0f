Imports Galnelia.Comum
Imports Xunit

Public Class ListaEquipamentosDisponiveisTests

    ' The catalogue answers for the program's own models come from its table; no session is read.
    Private ReadOnly Lista As New ListaEquipamentosDisponiveis(Nothing, False)

    <Fact>
    Public Sub HenryBiometriaEMaxtelTemAsCapacidadesDeSeusDrivers()
        ' Tipo 4: Henry 7x with fingerprints; tipo 15: Maxtel UTRM, cards only.
        Assert.Equal("Henry", Lista.RetornaMarca(4))
        Assert.Equal("Henry - 7x Biometria", Lista.RetornaMarca(4, True))
        Assert.True(Lista.UsaDigital(4))
        Assert.True(Lista.PermiteEnvioRecebimentoDigitais(4))
        Assert.True(Lista.EnviaMensagemEspecifica(4))

        Assert.Equal("Maxtel", Lista.RetornaMarca(15))
        Assert.False(Lista.UsaDigital(15))
        Assert.False(Lista.PermiteEnvioRecebimentoDigitais(15))
        Assert.False(Lista.EnviaMensagemEspecifica(15))
        Assert.True(Lista.PermiteRecebimentoRegistros(15))

        Dim Linha As DataRow = Lista.RetornaLista(False).Select("id = 4")(0)
        Assert.Equal("7x", Linha("VersoesEpron"))
        Assert.True(CBool(Linha("online")) AndAlso CBool(Linha("offline")))
    End Sub

    <Fact>
    Public Sub TipoDesconhecidoNaoTemMarcaNemCapacidades()
        Assert.Equal("", Lista.RetornaMarca(2))
        Assert.False(Lista.UsaDigital(2))
        Assert.False(Lista.PermiteEnvioDataHora(2))
    End Sub

End Class
