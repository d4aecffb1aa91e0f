' Stand-in for the Stimulsoft Reports.Net engine, which no registry serves: the report dictionary
' (Stimulsoft.Report.Dictionary). It keeps the data the code registers and the variables it sets, so
' that the text dump of StiReport can list them.

Namespace Stimulsoft.Report.Dictionary

    Public Class StiDictionary
        Public ReadOnly Property Variables As New StiVariablesCollection
        Public ReadOnly Property DataSources As New StiDataSourcesCollection

        ''' <summary>The data sources are made when the data is registered, so nothing is left to do.</summary>
        Public Sub Synchronize()
        End Sub
    End Class

    Public Class StiVariable
        Public Property Name As String = ""
        Public Property ValueObject As Object

        Public Property Value As String
            Get
                If ValueObject Is Nothing Then Return ""
                Return ValueObject.ToString()
            End Get
            Set(ByVal valor As String)
                ValueObject = valor
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Variables by name. The template that declares them is not in the repository, so a name read
    ''' for the first time adds the variable.
    ''' </summary>
    Public Class StiVariablesCollection
        Inherits System.Collections.ObjectModel.Collection(Of StiVariable)

        Default Public Overloads ReadOnly Property Item(ByVal nome As String) As StiVariable
            Get
                For Each variavel As StiVariable In Me
                    If String.Equals(variavel.Name, nome, StringComparison.OrdinalIgnoreCase) Then Return variavel
                Next
                Dim nova As New StiVariable With {.Name = nome}
                Add(nova)
                Return nova
            End Get
        End Property

        Public Overloads Function Contains(ByVal nome As String) As Boolean
            For Each variavel As StiVariable In Me
                If String.Equals(variavel.Name, nome, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        Public Overloads Sub Add(ByVal nome As String, ByVal valor As Object)
            Add(New StiVariable With {.Name = nome, .ValueObject = valor})
        End Sub
    End Class

    ''' <summary>One registered data set (a table, a view, a list of objects) under a name.</summary>
    Public Class StiDataSource
        Public Property Name As String = ""
        Public Property [Alias] As String = ""
        Friend Property Dados As Object
    End Class

    Public Class StiDataSourcesCollection
        Inherits System.Collections.ObjectModel.Collection(Of StiDataSource)
    End Class

End Namespace
