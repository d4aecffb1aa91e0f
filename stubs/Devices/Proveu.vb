' Stand-in for Proveu's terminal communication library (Proveu.Comunicador.dll: the Comunicador
' class, its equipment list and the equipment it holds). No Proveu terminal answers here:
' initialising and listing work, but connecting to an equipment fails with the library's
' "could not connect" code and every command on it reports "not connected"; no event is raised.
' Only the members the code calls.
Namespace Proveu.Comunicador

    Public Class Comunicador
        ' The library's return codes (the same values the callers' TipoErroFuncoes enum holds).
        Friend Const RETORNO_OK As Integer = 0
        Friend Const ERRO_CONECTAR_EQUIPAMENTO As Integer = 25
        Friend Const ERRO_EQUIPAMENTO_NAOCONECTADO As Integer = 36

        ''' <summary>
        ''' None of these events is ever raised in this stub, so handlers attached to them never
        ''' run.
        ''' </summary>
        Public Event OnDesconecta(ByVal numeroEquipamento As String, ByVal indiceEquipamento As Integer)
        Public Event OnExcecao(ByVal classeExcecao As String, ByVal msgExcecao As String)
        Public Event OnSolicitarAcesso(ByVal numeroEquipamento As String, ByVal indiceEquipamento As Integer, ByVal numeroCracha As String, ByVal periferico As Integer, ByVal operacao As Integer, ByVal dataHora As String, ByVal crachaMestre As String, ByVal template() As Byte)
        Public Event OnStatusAcesso(ByVal numeroEquipamento As String, ByVal indiceEquipamento As Integer, ByVal status As Integer)

        Private ReadOnly mLista As New ListaEquipamentos

        Public Function Inicializar(ByVal arquivoLog As String) As Integer
            Return RETORNO_OK
        End Function

        Public ReadOnly Property ListaEquipamentos As ListaEquipamentos
            Get
                Return mLista
            End Get
        End Property
    End Class

    Public Class ListaEquipamentos
        Private ReadOnly mEquipamentos As New Dictionary(Of Integer, Equipamento)

        Public Function AdicionarEquipamento(ByVal numeroEquipamento As String, ByVal ip As String, ByVal porta As Integer, ByVal indice As Integer) As Integer
            mEquipamentos(indice) = New Equipamento(indice)
            Return Comunicador.RETORNO_OK
        End Function

        Public Function AdicionarEquipamento(ByVal numeroEquipamento As String, ByVal indice As Integer) As Integer
            mEquipamentos(indice) = New Equipamento(indice)
            Return Comunicador.RETORNO_OK
        End Function

        Default Public ReadOnly Property Item(ByVal indice As Integer) As Equipamento
            Get
                Return mEquipamentos(indice)
            End Get
        End Property
    End Class

    Public Class Equipamento
        Private ReadOnly mIndice As Integer

        Friend Sub New(ByVal indice As Integer)
            mIndice = indice
        End Sub

        Public ReadOnly Property Indice As Integer
            Get
                Return mIndice
            End Get
        End Property

        Public Function Conectar(ByVal senha As String) As Integer
            ' Conectar ignores the password and returns ERRO_CONECTAR_EQUIPAMENTO at once in this
            ' stub, where the Proveu library would try to reach the terminal. Since nothing
            ' connects, every command below returns ERRO_EQUIPAMENTO_NAOCONECTADO.
            Return Comunicador.ERRO_CONECTAR_EQUIPAMENTO
        End Function

        Public Function Desconectar() As Integer
            Return Comunicador.ERRO_EQUIPAMENTO_NAOCONECTADO
        End Function

        Public Function AjustarDataHora(ByVal dia As Integer, ByVal mes As Integer, ByVal ano As Integer, ByVal hora As Integer, ByVal minuto As Integer, ByVal segundo As Integer) As Integer
            Return Comunicador.ERRO_EQUIPAMENTO_NAOCONECTADO
        End Function

        Public Function AtualizarEquipamento(ByVal caminho As String, ByVal forcar As Boolean) As Integer
            Return Comunicador.ERRO_EQUIPAMENTO_NAOCONECTADO
        End Function

        Public Function LiberarAcesso(ByVal operacao As Integer, ByVal linha1 As String, ByVal linha2 As String, ByVal tempo As Integer) As Integer
            Return Comunicador.ERRO_EQUIPAMENTO_NAOCONECTADO
        End Function

        Public Function GerenciadorBiometrico() As Integer
            Return Comunicador.ERRO_EQUIPAMENTO_NAOCONECTADO
        End Function

        Public Function ColetarRegistros(ByVal caminho As String, ByVal arquivo As String, ByVal apagar As Boolean) As Integer
            Return Comunicador.ERRO_EQUIPAMENTO_NAOCONECTADO
        End Function

        Public Function ResponderSolicitacaoAcesso(ByVal acao As Integer, ByVal exigeBiometria As Integer, ByVal texto1 As String, ByVal texto2 As String, ByVal tempo As Integer) As Integer
            Return Comunicador.ERRO_EQUIPAMENTO_NAOCONECTADO
        End Function
    End Class

End Namespace
