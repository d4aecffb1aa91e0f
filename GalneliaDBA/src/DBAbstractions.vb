Namespace DBAbstractions

    ''' <summary>Which connection a command runs on. Only the main one exists; its value is 0, passed where a TopRegs goes.</summary>
    Public Enum ConexaoDB
        Principal = 0
    End Enum

End Namespace
