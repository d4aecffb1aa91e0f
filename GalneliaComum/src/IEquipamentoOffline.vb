''' <summary>
''' stuDADOSOFFLINE holds one access record read from a device. IEquipamentoOffline is the contract
''' a device driver implements to receive such records, expose and clear the collected list, and
''' send or read configuration and date-time. Device operations return a stuRESPOSTA_OFFLINE.
''' </summary>
Public Structure stuDADOSOFFLINE

    Public Matricula As String
    Public Data As Date
    Public Hora As String
    Public EquipamentoID As Integer
    Public EquipamentoCodigo As String
    Public TipoRegistro As TiposRegistroAcesso
    Public Funcao As Integer
    Public Negado As Boolean
    Public Confirmado As Boolean '* indica se o registro 'batido' foi confirmado ou não para ser gravado na tabela de acessos
    Public TipoPeriferico As TiposPerifericos
    Public TipoEvento As TiposEventoRegsOffline

End Structure

Public Interface IEquipamentoOffline

#Region " Eventos "

    Event Mensagem(ByVal Texto As String)

#End Region

#Region " Métodos "

    Function RetornaListaDadosOffline() As List(Of stuDADOSOFFLINE)
    Sub ApagaListaDadosOffline()

    Function RecebeRegistrosOffline(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO,
                                    Optional ByVal NaoConectar As Boolean = False) As stuRESPOSTA_OFFLINE
    Function EnviaConfiguracoes(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
    ''' <summary>
    ''' DadosEquip is ByRef here and in EnviaDataHora, so an implementation can write changes back
    ''' into the caller's structure.
    ''' </summary>
    Function RecebeConfiguracoes(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
    Function EnviaDataHora(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE
#End Region

End Interface
