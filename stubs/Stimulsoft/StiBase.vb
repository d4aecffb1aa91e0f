' Stand-in for the Stimulsoft Reports.Net engine, which no registry serves: the Stimulsoft.Base and
' Stimulsoft.Base.Drawing types the code uses (service container, brushes, RectangleD). No drawing.

Namespace Stimulsoft.Base

    ''' <summary>
    ''' Keeps one instance of each service type asked for (StiConfig.Services). The first request
    ''' makes the instance with its parameterless constructor.
    ''' </summary>
    Public Class StiServiceContainer
        Private ReadOnly mServicos As New Dictionary(Of Type, Object)

        Public Function GetService(ByVal tipo As Type) As Object
            SyncLock mServicos
                Dim servico As Object = Nothing
                If Not mServicos.TryGetValue(tipo, servico) Then
                    servico = Activator.CreateInstance(tipo)
                    mServicos.Add(tipo, servico)
                End If
                Return servico
            End SyncLock
        End Function
    End Class

End Namespace

Namespace Stimulsoft.Base.Drawing

    ''' <summary>A rectangle with Double coordinates (report units).</summary>
    Public Structure RectangleD
        Public Property X As Double
        Public Property Y As Double
        Public Property Width As Double
        Public Property Height As Double

        Public Sub New(ByVal x As Double, ByVal y As Double, ByVal width As Double, ByVal height As Double)
            Me.X = x
            Me.Y = y
            Me.Width = width
            Me.Height = height
        End Sub
    End Structure

    Public MustInherit Class StiBrush
    End Class

    Public Class StiSolidBrush
        Inherits StiBrush

        Public Property Color As Color

        Public Sub New(ByVal cor As Color)
            Me.Color = cor
        End Sub
    End Class

End Namespace
