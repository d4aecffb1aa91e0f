' Declares the callback signatures and value types used by ComunicacaoOnline: per-equipment
' connection and turnstile state, the record carried to subscribers for each online event, the
' parameters for a Henry controller board thread, and an equipment/person/password triple. Because
' these are structures, assigning one copies its fields.
Imports System.ServiceModel
Imports Galnelia.Comum

Partial Public Class ComunicacaoOnline
    Implements IWCFServicoOnline

#Region "Eventos"

    ''' <summary>
    ''' Subscribers receive a copy of the record; changing its fields in a handler does not affect
    ''' the sender's copy.
    ''' </summary>
    Public Delegate Sub RegistroOnlineEventHandler(DadoRegistro As stuDADOSONLINE)
    Public Delegate Sub GerouExceptionEventHandler(ex As Exception)

#End Region

#Region "Structs"

    ''' <summary>
    ''' Holds the working state kept for each piece of equipment, such as connection status, retry
    ''' count, last access time and whether to skip turnstile control.
    ''' </summary>
    Private Structure stuCONFIG_EQUIPS

        Dim Conectado As Boolean

        Dim RevistaVezes As Integer

        Dim AcessoGiro As Acessos.stuACESSO

        Dim H7xIndice As Integer

        Dim H7xConfig As Henry7x.ConfigHenry7x

        Dim Processando As Boolean

        Dim TentouConectar As Boolean

        Dim NumTesteReconexao As Integer

        Dim UltimoAcesso As Date

        Dim ColetarRegsOffline As Boolean

        Dim NaoControlarGiro As Boolean

        Dim DataHoraControlarGiro As Date

    End Structure

    ''' <summary>
    ''' PessoaFoto is an Image reference, so copies of this structure share the same image object.
    ''' </summary>
    Public Structure stuDADOSONLINE
        Public PessoaID As Integer
        Public PessoaNIdentificador As String
        Public PessoaNome As String
        Public PessoaRG As String
        Public PessoaClassificacao As String
        Public PessoaFoto As System.Drawing.Image
        Public EquipamentoId As Integer
        Public EquipamentoCodigo As String
        Public EquipamentoDescricao As String
        Public Resposta As TiposRespostaOnline
        Public Mensagem As String
    End Structure

    Private Structure sTHREAD_PLACA_HENRY
        Dim NumeroSensor As Integer
        Dim Estado As Boolean
        Dim Placa As HenryPControladora
    End Structure

#End Region

#Region "Variaveis"

    Private Structure stuCTRL_SENHA
        Dim IDEquipamento As Integer
        Dim IDPessoa As Integer
        Dim Senha As String
    End Structure


#End Region

End Class
