' Saves and loads four sales-screen settings through the session as string values under fixed
' keys. Booleans are written with ToString, so they are stored as "True" or "False". The payment
' method is stored as its byte number. When loading, a stored value that is absent or not
' recognized falls back to a default that is set separately for each key.
Imports Galnelia.Comum

Public Class ConfigConsumo

#Region "Constantes"

    Private Const CONFIG_LOCALIZAR_COM_DIGITAL As String = "CONFIG_FC_localizar_com_digital"

    Private Const CONFIG_PERGUNTAR_PRAZO_VISTA As String = "CONFIG_FC_perguntar_aprazo_avista"

    Private Const CONFIG_FORMA_PGTO_PADRAO As String = "CONFIG_FC_forma_pagto_padrao"

    Private Const CONFIG_IMPRIMIR_TICKET As String = "CONFIG_FC_imprimir_ticket_ao_salvar"

#End Region

#Region "Variáveis"

    Private minhaSESSAO As Sessao

#End Region

#Region "Enumerações"

    Public Enum TFormaPagamento As Byte
        AVista = 0
        APrazo = 1
    End Enum

#End Region

#Region "Estruturas"

    Public Structure stuConfigs

        Public LocalizarComDigital As Boolean

        Public PerguntarAPrazoAvista As Boolean

        Public FormaPagamento As TFormaPagamento

        Public ImprimirTicketAoFecharVenda As Boolean

    End Structure

#End Region

#Region "Construtor"

    ''' <summary>
    ''' Only the reference to the session is kept. Every save and load goes through this session.
    ''' </summary>
    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

#End Region

#Region "Método Públicos"

    ''' <summary>
    ''' Writes the keys one at a time. If any write throws, the method returns False, and keys
    ''' already written before the failure stay saved.
    ''' </summary>
    Public Overloads Function SalvaConfigs(ByVal Configs As stuConfigs) As Boolean

        Try
            minhaSESSAO.SalvarConfig(CONFIG_LOCALIZAR_COM_DIGITAL, Configs.LocalizarComDigital.ToString())
            minhaSESSAO.SalvarConfig(CONFIG_PERGUNTAR_PRAZO_VISTA, Configs.PerguntarAPrazoAvista.ToString())
            ' The enum is stored as a number, for example APrazo becomes "1".
            minhaSESSAO.SalvarConfig(CONFIG_FORMA_PGTO_PADRAO, CByte(Configs.FormaPagamento).ToString())
            minhaSESSAO.SalvarConfig(CONFIG_IMPRIMIR_TICKET, Configs.ImprimirTicketAoFecharVenda.ToString)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Overloads Function CarregaConfigs() As stuConfigs

        ' Nothing starts every field at its default value: False for the Booleans and AVista (0)
        ' for the payment method.
        Dim retorno As stuConfigs = Nothing

        Dim config As String = minhaSESSAO.LerConfig(CONFIG_LOCALIZAR_COM_DIGITAL)
        retorno.LocalizarComDigital = config.Equals("True")

        config = minhaSESSAO.LerConfig(CONFIG_PERGUNTAR_PRAZO_VISTA)
        ' This setting defaults to True. An empty value is not "False", so the method returns
        ' True.
        retorno.PerguntarAPrazoAvista = Not config.Equals("False")

        config = minhaSESSAO.LerConfig(CONFIG_FORMA_PGTO_PADRAO)
        ' For example, "1" becomes APrazo. An empty value keeps AVista.
        If (Not String.IsNullOrEmpty(config)) Then retorno.FormaPagamento = CType(CByte(config), TFormaPagamento)

        config = minhaSESSAO.LerConfig(CONFIG_IMPRIMIR_TICKET)
        ' Only the exact text "True" turns this on.
        retorno.ImprimirTicketAoFecharVenda = config.Equals("True")

        Return retorno

    End Function

#End Region

End Class
