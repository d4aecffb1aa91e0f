' Saves and loads the settings for automatic record printing as one pipe-delimited string under a
' single session config key. SalvaConfigs writes six fields in a fixed order and CarregaConfigs
' reads them back by position, so both must keep the same order. An empty stored value means
' printing is off.
Imports System.Text

Public Class ConfigImpressaoFicha
    Enum TipoImpressao As Byte
        Convencional
        Matricial
    End Enum

    Enum TipoSentido As Byte
        Entrada
        Saida
        Todos
    End Enum

    Enum TipoAcesso As Byte
        ACadaAcesso
        Somente1DoDia
    End Enum

    Private _sessao As Comum.Sessao
    Private Const CONFIG_IMPRESSAO_FICHA As String = "CONFIG_FC_impressao_automatica_ficha"

    ''' <summary>
    ''' ListaEspecifica must not be Nothing when AtivarImpressao is True, because SalvaConfigs calls
    ''' ToArray on it.
    ''' </summary>
    Public Structure stuConfigs
        Dim AtivarImpressao As Boolean
        Dim TodosEquipamentos As Boolean
        Dim ListaEspecifica As List(Of Integer)
        Dim Impressao As TipoImpressao
        Dim Sentido As TipoSentido
        Dim Acesso As TipoAcesso
        Dim NomeImpressora As String
    End Structure

    Public Sub New(ByRef SessaoAtual As Comum.Sessao)
        _sessao = SessaoAtual
    End Sub

    Public Function SalvaConfigs(Configs As stuConfigs) As Boolean
        Dim Config As New StringBuilder
        Try
            ' Turning printing off stores an empty string, which CarregaConfigs reads back as
            ' AtivarImpressao False.
            If Not Configs.AtivarImpressao Then
                _sessao.SalvarConfig(CONFIG_IMPRESSAO_FICHA, String.Empty)
                Return True
            End If

            ' For example, True, list {3,7}, Matricial, Saida, ACadaAcesso and printer "P1" are
            ' saved as "True|3;7|1|1|0|P1".
            Config.Append(Configs.TodosEquipamentos.ToString())
            Config.Append("|"c)
            Config.Append(String.Join(";", Array.ConvertAll(Of Integer, String)(Configs.ListaEspecifica.ToArray, Function(x) x.ToString())))
            Config.Append("|"c)
            ' Enums are saved as their numeric values, so reordering enum members changes how
            ' saved settings load.
            Config.Append(CByte(Configs.Impressao))
            Config.Append("|"c)
            Config.Append(CByte(Configs.Sentido))
            Config.Append("|"c)
            Config.Append(CByte(Configs.Acesso))
            Config.Append("|"c)
            Config.Append(Configs.NomeImpressora)

            _sessao.SalvarConfig(CONFIG_IMPRESSAO_FICHA, Config.ToString())

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Function CarregaConfigs() As stuConfigs
        Dim Configs As New stuConfigs
        Dim ConfigImpressao As String

        Configs.ListaEspecifica = New List(Of Integer)

        ConfigImpressao = _sessao.LerConfig(CONFIG_IMPRESSAO_FICHA)

        ' No saved value returns defaults with an empty, non-Nothing list.
        If ConfigImpressao = String.Empty Then Return Configs
        Configs.AtivarImpressao = True

        Dim ConfigSplit = ConfigImpressao.Split("|"c)

        Configs.TodosEquipamentos = CBool(ConfigSplit(0))

        If Not Configs.TodosEquipamentos AndAlso ConfigSplit(1) <> String.Empty Then

            Dim Equipamentos = ConfigSplit(1).Split(";"c)
            For i = 0 To Equipamentos.Length - 1
                ' Entries that are not numeric are dropped silently.
                If IsNumeric(Equipamentos(i)) Then Configs.ListaEspecifica.Add(CInt(Equipamentos(i)))
            Next
        End If

        Configs.Impressao = CType(CByte(ConfigSplit(2)), TipoImpressao)
        Configs.Sentido = CType(CByte(ConfigSplit(3)), TipoSentido)
        Configs.Acesso = CType(CByte(ConfigSplit(4)), TipoAcesso)
        Configs.NomeImpressora = ConfigSplit(5)

        Return Configs
    End Function

End Class
