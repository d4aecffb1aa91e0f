' Named constant sets shared across the common assembly: scheduling kinds, number types, export
' and integration options, database kinds, languages, fingers, peripherals, communication links,
' person states and access or online-response outcomes. Members without an explicit value are
' numbered from zero in declaration order, so inserting or reordering a member shifts the value of
' every member after it.
Imports System.ServiceModel

Public Enum TipoAgendamentoCom
    Diariamente
    Semanalmente
    Mensalmente
    AoIniciar
    AoFinalizar
End Enum

''' <summary>
''' Declared As Byte, like the other Byte-backed enums here, so its values must fit in 0 to 255.
''' </summary>
Public Enum TiposNumero As Byte
    NIdentificador
    NProvisorio
    NFolha
End Enum

Public Enum TiposEventoRegsOffline As Byte
    RegistroOffline
    Botoeira
    ConfirmacaoOnline
End Enum

Public Enum TiposExportacaoPessoas As Byte
    Todos
    PorPessoasClassifs
    PorPessoasIntegracaoConfig
End Enum

Public Enum TiposExportacaoAcessos As Byte
    Todos
    ComFuncao
    SemFuncao
    PrimeiroEUltimo
    PorEnquadramento
End Enum

Public Enum TiposSistemaIntegracao As Byte
    PontoGalnelia4
End Enum

Public Enum TiposBancoDeDados As Byte
    ADONet
    SQLServer
    NativeOracle10
    OracleMS
    FirebirdServer
    SQLServerCE
End Enum

Public Enum TiposEnquadramentos As Byte
    PrimeiroRegistro
    MaisProximo
    UltimoRegistro
End Enum

Public Enum TipoCampoIntegracao As Byte
    NFolha
    IDInterno
End Enum

Public Enum Idiomas As Byte
    Portugues
    Ingles
    Espanhol
End Enum

''' <summary>
''' Fingers run from right little finger (0) to left little finger (9), so values 0 to 4 are the
''' right hand and 5 to 9 the left.
''' </summary>
Public Enum TiposDeDedos

    MinimoDireito
    AnelarDireito
    MedioDireito
    IndicadorDireito
    PolegarDireito
    PolegarEsquerdo
    IndicacorEsquerdo
    MedioEsquerdo
    AnelarEsquerdo
    MinimoEsquerdo

End Enum

Public Enum TipoPacoteRegistro

    Recebidos
    Enviados
    Evento

End Enum

Public Enum TiposSistema As Byte
    SistemaPrincipal
    ModuloRecepcao
    ServicodeComunicacaoOnline
    ModuloPessoal
    ModuloConsumo
    ClubeNet
    ServicodeComunicacaoOnlineClubeNet
    AcademiaNet
    ServicodeComunicacaoOnlineAcademiaNet
    ModuloConsumoAcademiaNet
    ModuloConsumoClubeNet
    ModuloConsultasAcademiaNet
End Enum

Public Enum TipoLimiteItemHorario
    Diario
    Semanal
    Mensal
    PorDiaSemana
End Enum

Public Enum TiposPerifericos As Byte
    NaoInformado
    Teclado
    Barras
    Proximidade
    Mifare
    Biometria
    Outros
    Todos = 255
End Enum

Public Enum TipoComunicacao

    Serial
    TcpIP
    Modem
    USB
    Nenhum
    Paralela
    GPRS

End Enum

Public Enum TipoEstadoPessoa As Byte
    Ativo
    Bloqueado
    Livre
    Desligado
End Enum

Public Enum TiposRegistroAcesso As Byte
    Registro
    Entrada
    Saida
End Enum

Public Enum TiposRespostaOnline

    Negado
    Entrada
    Saida
    AmbosOsLados
    AreaComum
    Especial

End Enum
