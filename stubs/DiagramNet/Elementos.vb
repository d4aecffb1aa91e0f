' Stand-in for the Dalssoft.DiagramNet flow-chart library, which no registry serves: the diagram
' elements and the document that holds them (nodes, their four connectors, labels, straight links).
' Only the members the files call; the geometry is the nodes' own rectangles.

Namespace Dalssoft.DiagramNet

    Public Enum LinkType
        Straight = 0
    End Enum

    Public Enum DesignerAction
        [Select] = 0
        Connect = 1
    End Enum

    Public Class BaseElement
        Public Overridable Property Location As Point
        Public Property Size As Size
        Public Property Visible As Boolean = True
    End Class

    Public Class LabelElement
        Inherits BaseElement

        Public Property Text As String = ""
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class RectangleElement
        Inherits BaseElement

        Public ReadOnly Property Label As New LabelElement
    End Class

    ''' <summary>One of the four link points of a node: 0 top, 1 bottom, 2 left, 3 right.</summary>
    Public Class ConnectorElement
        Inherits RectangleElement

        Private ReadOnly mPosicao As Integer

        Public ReadOnly Property ParentElement As NodeElement
        Public ReadOnly Property Links As New ElementCollection

        Friend Sub New(ByVal dono As NodeElement, ByVal posicao As Integer)
            ParentElement = dono
            mPosicao = posicao
        End Sub

        ''' <summary>The connector's centre, on the edge of its node.</summary>
        Public Overrides Property Location As Point
            Get
                Dim r As Rectangle = ParentElement.Retangulo
                Select Case mPosicao
                    Case 0 : Return New Point(r.Left + r.Width \ 2, r.Top)
                    Case 1 : Return New Point(r.Left + r.Width \ 2, r.Bottom)
                    Case 2 : Return New Point(r.Left, r.Top + r.Height \ 2)
                    Case Else : Return New Point(r.Right, r.Top + r.Height \ 2)
                End Select
            End Get
            Set(ByVal value As Point)
            End Set
        End Property
    End Class

    Public MustInherit Class NodeElement
        Inherits BaseElement

        Public ReadOnly Property Connectors As ConnectorElement()
        Public ReadOnly Property Label As New LabelElement
        Public Property FillColor1 As Color = Color.White
        Public Property FillColor2 As Color = Color.White

        Protected Sub New(ByVal esquerda As Integer, ByVal topo As Integer, ByVal largura As Integer, ByVal altura As Integer)
            Location = New Point(esquerda, topo)
            Size = New Size(largura, altura)
            Label.Location = Location
            Label.Size = Size
            Connectors = New ConnectorElement() {New ConnectorElement(Me, 0), New ConnectorElement(Me, 1),
                                                 New ConnectorElement(Me, 2), New ConnectorElement(Me, 3)}
        End Sub

        Friend ReadOnly Property Retangulo As Rectangle
            Get
                Return New Rectangle(Location, Size)
            End Get
        End Property
    End Class

    Public Class RectangleNode
        Inherits NodeElement

        Public Sub New(ByVal esquerda As Integer, ByVal topo As Integer, ByVal largura As Integer, ByVal altura As Integer)
            MyBase.New(esquerda, topo, largura, altura)
        End Sub
    End Class

    Public Class ElipseNode
        Inherits NodeElement

        Public Sub New(ByVal esquerda As Integer, ByVal topo As Integer, ByVal largura As Integer, ByVal altura As Integer)
            MyBase.New(esquerda, topo, largura, altura)
        End Sub
    End Class

    Public MustInherit Class BaseLinkElement
        Inherits BaseElement

        Public ReadOnly Property Connector1 As ConnectorElement
        Public ReadOnly Property Connector2 As ConnectorElement
        Public ReadOnly Property Label As New LabelElement

        Protected Sub New(ByVal conector1 As ConnectorElement, ByVal conector2 As ConnectorElement)
            Connector1 = conector1
            Connector2 = conector2
        End Sub

        Public Overrides Property Location As Point
            Get
                Return Connector1.Location
            End Get
            Set(ByVal value As Point)
            End Set
        End Property
    End Class

    Public Class StraightLinkElement
        Inherits BaseLinkElement

        Public Sub New(ByVal conector1 As ConnectorElement, ByVal conector2 As ConnectorElement)
            MyBase.New(conector1, conector2)
        End Sub
    End Class

    Public Class ElementCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseElement)
    End Class

    Public Class ElementEventArgs
        Inherits EventArgs

        Public ReadOnly Property Element As BaseElement

        Public Sub New(ByVal elemento As BaseElement)
            Element = elemento
        End Sub
    End Class

    Public Class ElementConnectEventArgs
        Inherits EventArgs

        Public ReadOnly Property Link As BaseLinkElement

        Public Sub New(ByVal ligacao As BaseLinkElement)
            Link = ligacao
        End Sub
    End Class

    ''' <summary>The elements of a diagram: nodes and the links between their connectors.</summary>
    Public Class Document
        Public ReadOnly Property Elements As New ElementCollection
        Public ReadOnly Property SelectedElements As New ElementCollection
        Public Property LinkType As LinkType = LinkType.Straight
        Public Property Action As DesignerAction = DesignerAction.Select

        ''' <summary>Raised after every change, so the designer repaints.</summary>
        Friend Event Alterado()

        Public Sub AddElement(ByVal elemento As BaseElement)
            Elements.Add(elemento)
            RaiseEvent Alterado()
        End Sub

        ''' <summary>Links two connectors of different nodes that are not linked yet; returns Nothing otherwise.</summary>
        Public Function AddLink(ByVal conector1 As ConnectorElement, ByVal conector2 As ConnectorElement) As BaseLinkElement
            If conector1 Is Nothing OrElse conector2 Is Nothing OrElse conector1.ParentElement Is conector2.ParentElement Then Return Nothing
            For Each existente As BaseLinkElement In conector1.Links
                If existente.Connector1 Is conector2 OrElse existente.Connector2 Is conector2 Then Return Nothing
            Next
            Dim ligacao As New StraightLinkElement(conector1, conector2)
            conector1.Links.Add(ligacao)
            conector2.Links.Add(ligacao)
            Elements.Add(ligacao)
            RaiseEvent Alterado()
            Return ligacao
        End Function

        Public Sub DeleteLink(ByVal ligacao As BaseLinkElement)
            If ligacao Is Nothing Then Exit Sub
            ligacao.Connector1.Links.Remove(ligacao)
            ligacao.Connector2.Links.Remove(ligacao)
            Elements.Remove(ligacao)
            SelectedElements.Remove(ligacao)
            RaiseEvent Alterado()
        End Sub

        ''' <summary>Removes the selected elements, and the links of a removed node.</summary>
        Friend Sub ExcluiSelecionados()
            For Each elemento As BaseElement In New List(Of BaseElement)(SelectedElements)
                If TypeOf elemento Is NodeElement Then
                    For Each conector As ConnectorElement In CType(elemento, NodeElement).Connectors
                        For Each ligacao As BaseLinkElement In New List(Of BaseElement)(conector.Links)
                            DeleteLink(ligacao)
                        Next
                    Next
                    Elements.Remove(elemento)
                ElseIf TypeOf elemento Is BaseLinkElement Then
                    DeleteLink(CType(elemento, BaseLinkElement))
                End If
            Next
            SelectedElements.Clear()
            RaiseEvent Alterado()
        End Sub
    End Class

End Namespace
