' Stand-in for the "vhc" licence/registration component (not available). Only the members that
' GalneliaComum's RegistroSistema.vb calls. It accepts no key and always reports the system as not registered;
' what it is given (configs, key rows) is kept as plain data.
Namespace vhc

    Public Enum SituacoesRegistro
        OK
        LimiteEquipamentosExcedido
        LimitePessoasExcedido
        RegistroNaoConfigurado
        DataDoWindowsAlterada
        ValidadeExcedida
        LimiteDeTentativasExcedido
        LimiteVisitantesExcedido
    End Enum

    Public Enum TipoSistema
        ClubeNet
        AcademiaNet
        Ponto
    End Enum

    Public Structure stuCONFIGS_REGISTRO
        Public CodFabricante As String
        Public DataSisCfg As String
        Public DataValidade As String
        Public TSistema As TipoSistema
        Public TipoMensalidade As Boolean
        Public QuantidadePessoas As Integer
        Public NEquipamentos As Integer
        Public TipoWeb As Boolean
        Public MiniAcesso As Boolean
        Public RegEmpresaID As Integer
        Public RegEmpresaNome As String
        Public RegEmpresaCNPJ As String
        Public RodandoPorRede As Boolean
        Public SemHD As Boolean
        Public SistemaNPessoas As Integer
        Public SistemaNEquips As Integer
        Public SistemaNVisitantesAtivos As Integer
    End Structure

    Public Class clsREG_SEC

        Private mConfigs As stuCONFIGS_REGISTRO
        Private mRegistros As New List(Of KeyValuePair(Of Integer, String))
        Private mPosicao As Integer

        Public Sub IniciaConfigs(ByVal Configs As stuCONFIGS_REGISTRO)
            mConfigs = Configs
        End Sub

        Public Sub PreparaTabRegistroSistema()
            mRegistros.Clear()
            mPosicao = 0
        End Sub

        Public Sub InsereTabRegistroSistema(ByVal CodigoProduto As Integer, ByVal Chave As String)
            mRegistros.Add(New KeyValuePair(Of Integer, String)(CodigoProduto, Chave))
        End Sub

        ''' <summary>No key is ever valid here, so the system is never registered.</summary>
        Public Function ProcessaRegistrosPendentes() As SituacoesRegistro
            Return SituacoesRegistro.RegistroNaoConfigurado
        End Function

        Public Sub TabRegistroMovePrimeiro()
            mPosicao = 0
        End Sub

        ''' <summary>No pending registration rows are produced: returns False at once.</summary>
        Public Function TabRegistroDados(ByRef IDProduto As Integer, ByRef IDEmpresa As Integer,
                                         ByRef Nome As String, ByRef Registro As String) As Boolean
            Return False
        End Function

        ''' <summary>Accepts no key.</summary>
        Public Function ComparaChaveRegistro(ByVal IDProduto As Integer, ByVal Chave As String, ByVal Registrar As Boolean) As Boolean
            Return False
        End Function

        Public ReadOnly Property PermiteRodarEmRede As Boolean
            Get
                Return False
            End Get
        End Property

    End Class

End Namespace
