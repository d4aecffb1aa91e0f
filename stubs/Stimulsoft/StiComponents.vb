' Stand-in for the Stimulsoft Reports.Net engine, which no registry serves: the report components
' (Stimulsoft.Report.Components, .BarCodes, .Chart). They only keep the values the code sets; there
' is no layout engine. A component the template does not declare is taken as a text field when the
' code looks it up by name (the template itself is not in the repository).

Imports Stimulsoft.Base.Drawing

Namespace Stimulsoft.Report.Components

    Public Enum StiPageOrientation
        Portrait = 0
        Landscape = 1
    End Enum

    Public Structure StiMargins
        Public Property Left As Double
        Public Property Right As Double
        Public Property Top As Double
        Public Property Bottom As Double

        Public Sub New(ByVal left As Double, ByVal right As Double, ByVal top As Double, ByVal bottom As Double)
            Me.Left = left
            Me.Right = right
            Me.Top = top
            Me.Bottom = bottom
        End Sub
    End Structure

    Public Class StiComponent
        Public Property Name As String = ""
        Public Property Enabled As Boolean = True
        Public Property Left As Double
        Public Property Top As Double
        Public Property Width As Double
        Public Property Height As Double
        Public Property Parent As StiContainer

        Private mPage As StiPage

        Public Overridable Property Page As StiPage
            Get
                Return mPage
            End Get
            Set(ByVal value As StiPage)
                mPage = value
            End Set
        End Property

        Public Property ClientRectangle As RectangleD
            Get
                Return New RectangleD(Left, Top, Width, Height)
            End Get
            Set(ByVal value As RectangleD)
                Left = value.X
                Top = value.Y
                Width = value.Width
                Height = value.Height
            End Set
        End Property

        ''' <summary>What the text dump shows for the component (its text or expression).</summary>
        Friend Overridable Function Conteudo() As String
            Return ""
        End Function
    End Class

    Public Class StiContainer
        Inherits StiComponent

        Public ReadOnly Property Components As StiComponentsCollection

        Public Sub New()
            Components = New StiComponentsCollection(Me)
        End Sub
    End Class

    Public Class StiPage
        Inherits StiContainer

        Public Property Orientation As StiPageOrientation = StiPageOrientation.Portrait
        Public Property PaperSize As System.Drawing.Printing.PaperKind = System.Drawing.Printing.PaperKind.A4
        Public Property PageWidth As Double
        Public Property PageHeight As Double
        Public Property Margins As StiMargins

        ''' <summary>A page is its own page.</summary>
        Public Overrides Property Page As StiPage
            Get
                Return Me
            End Get
            Set(ByVal value As StiPage)
            End Set
        End Property
    End Class

    Public Class StiDataBand
        Inherits StiContainer

        Public Property Columns As Integer
        Public Property ColumnWidth As Double
    End Class

    Public Class StiSimpleText
        Inherits StiComponent

        Public Property Text As String = ""

        Friend Overrides Function Conteudo() As String
            Return Text
        End Function
    End Class

    Public Class StiText
        Inherits StiSimpleText

        Public Property Margins As StiMargins
        Public Property AutoWidth As Boolean
        Public Property CanBreak As Boolean
        Public Property CanGrow As Boolean
        Public Property CanShrink As Boolean
        Public Property Font As Font
        Public Property Brush As StiBrush
        Public Property TextBrush As StiBrush
    End Class

    Public Class StiImageDataExpression
        Public Property Value As String

        Public Sub New(ByVal expressao As String)
            Value = expressao
        End Sub
    End Class

    Public Class StiImage
        Inherits StiComponent

        Public Property ImageData As StiImageDataExpression
        Public Property Stretch As Boolean

        Friend Overrides Function Conteudo() As String
            If ImageData Is Nothing Then Return ""
            Return ImageData.Value
        End Function
    End Class

    Public Class StiBarCodeExpression
        Public Property Value As String

        Public Sub New(ByVal expressao As String)
            Value = expressao
        End Sub
    End Class

    ''' <summary>
    ''' Components by position or by name. A name that is not there is taken as a text field of the
    ''' missing template: a StiText of that name is added to the owning container and returned.
    ''' </summary>
    Public Class StiComponentsCollection
        Inherits System.Collections.ObjectModel.Collection(Of StiComponent)

        Private ReadOnly mDono As StiContainer

        Public Sub New()
        End Sub

        Friend Sub New(ByVal dono As StiContainer)
            mDono = dono
        End Sub

        ''' <summary>
        ''' In this stub, a name that no component has creates a StiText with that name, adds it to
        ''' the owning container and returns it; the real Stimulsoft collection returns null for a
        ''' missing name. A collection built without an owner still returns Nothing here.
        ''' </summary>
        Default Public Overloads ReadOnly Property Item(ByVal nome As String) As StiComponent
            Get
                For Each componente As StiComponent In Me
                    If String.Equals(componente.Name, nome, StringComparison.OrdinalIgnoreCase) Then Return componente
                Next
                If mDono Is Nothing Then Return Nothing
                Dim texto As New StiText With {.Name = nome, .Parent = mDono, .Page = mDono.Page}
                mDono.Components.Add(texto)
                If mDono.Components IsNot Me Then Add(texto)
                Return texto
            End Get
        End Property
    End Class

End Namespace

Namespace Stimulsoft.Report.BarCodes

    Public MustInherit Class StiBarCodeTypeService
    End Class

    Public Class StiInterleaved2of5BarCodeType
        Inherits StiBarCodeTypeService
    End Class

    Public Class StiBarCode
        Inherits Stimulsoft.Report.Components.StiComponent

        Public Property BarCodeType As StiBarCodeTypeService
        Public Property Code As Stimulsoft.Report.Components.StiBarCodeExpression
        Public Property AutoScale As Boolean
        Public Property ShowLabelText As Boolean = True

        Friend Overrides Function Conteudo() As String
            If Code Is Nothing Then Return ""
            Return Code.Value
        End Function
    End Class

End Namespace

Namespace Stimulsoft.Report.Chart

    Public Class StiChart
        Inherits Stimulsoft.Report.Components.StiComponent

        ''' <summary>The chart series (as many as the template declares).</summary>
        Public ReadOnly Property Series As New List(Of Object)
    End Class

End Namespace
