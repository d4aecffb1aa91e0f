''' <summary>
''' Holds an integer ID, a text description and a selection flag for one item, each as a read-write
''' property over a private field with no validation.
''' </summary>
Friend Class Equipamento
    Private xID As Integer
    Private xDESCRICAO As String
    Private xSELECIONADO As Boolean

    Public Property ID As Integer
        Get
            Return xID
        End Get
        Set(value As Integer)
            xID = value
        End Set
    End Property

    Public Property Descricao As String
        Get
            Return xDESCRICAO
        End Get
        Set(value As String)
            xDESCRICAO = value
        End Set
    End Property

    ''' <summary>
    ''' Reads False until set, because a Boolean field defaults to False.
    ''' </summary>
    Public Property Selecionado As Boolean
        Get
            Return xSELECIONADO
        End Get
        Set(value As Boolean)
            xSELECIONADO = value
        End Set
    End Property

End Class
