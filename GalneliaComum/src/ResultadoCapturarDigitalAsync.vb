''' <summary>
''' IAsyncResult that is already finished and carries a fingerprint capture in ResultadoCaptura. It
''' reports completed and synchronous and supplies neither state nor a wait handle, so callers read
''' the result directly rather than wait.
''' </summary>
Public Class ResultadoCapturarDigitalAsync
    Implements IAsyncResult

    Public Property ResultadoCaptura As ScannersDigitais.TemplateScanner

    Public ReadOnly Property AsyncState As Object Implements IAsyncResult.AsyncState
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property AsyncWaitHandle As System.Threading.WaitHandle Implements IAsyncResult.AsyncWaitHandle
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property CompletedSynchronously As Boolean Implements IAsyncResult.CompletedSynchronously
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property IsCompleted As Boolean Implements IAsyncResult.IsCompleted
        Get
            Return True
        End Get
    End Property
End Class
