' Stand-in for the Dalssoft.DiagramNet flow-chart library, which no registry serves: the Designer
' control. It holds a Document, draws its nodes and straight links plainly, and raises the events the
' code handles: a double click on a node gives ElementDoubleClick; in Connect mode a drag from a
' node's connector (its edge midpoints) to another node links them and gives ElementConnected; a
' drag from inside a node moves it; Delete removes the selected elements unless a KeyDown handler
' has set Handled.

Namespace Dalssoft.DiagramNet

    Public Class Designer
        Inherits UserControl

        Private Const RaioConector As Integer = 6

        Private WithEvents mDocumento As New Document
        Private mNoArrastado As NodeElement
        Private mConectorOrigem As ConnectorElement
        Private mUltimoPonto As Point

        Public Event ElementConnected(ByVal sender As Object, ByVal e As ElementConnectEventArgs)
        Public Event ElementDoubleClick(ByVal sender As Object, ByVal e As ElementEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
        End Sub

        Public ReadOnly Property Document As Document
            Get
                Return mDocumento
            End Get
        End Property

        Private Sub mDocumento_Alterado() Handles mDocumento.Alterado
            Invalidate()
        End Sub

        ''' <summary>The topmost node under the point, or Nothing.</summary>
        Private Function NoEm(ByVal ponto As Point) As NodeElement
            For i As Integer = mDocumento.Elements.Count - 1 To 0 Step -1
                Dim no As NodeElement = TryCast(mDocumento.Elements(i), NodeElement)
                If no IsNot Nothing AndAlso no.Visible Then
                    Dim r As Rectangle = no.Retangulo
                    r.Inflate(RaioConector, RaioConector)
                    If r.Contains(ponto) Then Return no
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>The node's connector nearest to the point.</summary>
        Private Shared Function ConectorMaisProximo(ByVal no As NodeElement, ByVal ponto As Point) As ConnectorElement
            Dim melhor As ConnectorElement = no.Connectors(0)
            Dim menor As Double = Double.MaxValue
            For Each conector As ConnectorElement In no.Connectors
                Dim dx As Double = conector.Location.X - ponto.X
                Dim dy As Double = conector.Location.Y - ponto.Y
                If dx * dx + dy * dy < menor Then
                    menor = dx * dx + dy * dy
                    melhor = conector
                End If
            Next
            Return melhor
        End Function

        Private Function PontoDocumento(ByVal ponto As Point) As Point
            Return New Point(ponto.X - AutoScrollPosition.X, ponto.Y - AutoScrollPosition.Y)
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Dim ponto As Point = PontoDocumento(e.Location)
            Dim no As NodeElement = NoEm(ponto)
            mDocumento.SelectedElements.Clear()
            mNoArrastado = Nothing
            mConectorOrigem = Nothing
            If no IsNot Nothing Then
                mDocumento.SelectedElements.Add(no)
                Dim conector As ConnectorElement = ConectorMaisProximo(no, ponto)
                Dim dx As Integer = conector.Location.X - ponto.X
                Dim dy As Integer = conector.Location.Y - ponto.Y
                If mDocumento.Action = DesignerAction.Connect AndAlso dx * dx + dy * dy <= RaioConector * RaioConector Then
                    mConectorOrigem = conector
                Else
                    mNoArrastado = no
                End If
            End If
            mUltimoPonto = ponto
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim ponto As Point = PontoDocumento(e.Location)
            If mNoArrastado IsNot Nothing AndAlso e.Button = MouseButtons.Left Then
                Dim dx As Integer = ponto.X - mUltimoPonto.X
                Dim dy As Integer = ponto.Y - mUltimoPonto.Y
                mNoArrastado.Location = New Point(mNoArrastado.Location.X + dx, mNoArrastado.Location.Y + dy)
                mNoArrastado.Label.Location = New Point(mNoArrastado.Label.Location.X + dx, mNoArrastado.Label.Location.Y + dy)
                Invalidate()
            ElseIf mConectorOrigem IsNot Nothing Then
                Invalidate()
            End If
            mUltimoPonto = ponto
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If mConectorOrigem IsNot Nothing Then
                Dim ponto As Point = PontoDocumento(e.Location)
                Dim destino As NodeElement = NoEm(ponto)
                If destino IsNot Nothing AndAlso destino IsNot mConectorOrigem.ParentElement Then
                    Dim ligacao As BaseLinkElement = mDocumento.AddLink(mConectorOrigem, ConectorMaisProximo(destino, ponto))
                    If ligacao IsNot Nothing Then RaiseEvent ElementConnected(Me, New ElementConnectEventArgs(ligacao))
                End If
            End If
            mNoArrastado = Nothing
            mConectorOrigem = Nothing
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim no As NodeElement = NoEm(PontoDocumento(e.Location))
            If no IsNot Nothing Then RaiseEvent ElementDoubleClick(Me, New ElementEventArgs(no))
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If Not e.Handled AndAlso e.KeyCode = Keys.Delete Then mDocumento.ExcluiSelecionados()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.TranslateTransform(AutoScrollPosition.X, AutoScrollPosition.Y)
            For Each elemento As BaseElement In mDocumento.Elements
                Dim ligacao As BaseLinkElement = TryCast(elemento, BaseLinkElement)
                If ligacao IsNot Nothing Then g.DrawLine(Pens.Black, ligacao.Connector1.Location, ligacao.Connector2.Location)
            Next
            For Each elemento As BaseElement In mDocumento.Elements
                Dim no As NodeElement = TryCast(elemento, NodeElement)
                If no Is Nothing OrElse Not no.Visible Then Continue For
                Using fundo As New SolidBrush(no.FillColor1)
                    If TypeOf no Is ElipseNode Then
                        g.FillEllipse(fundo, no.Retangulo)
                        g.DrawEllipse(Pens.Black, no.Retangulo)
                    Else
                        g.FillRectangle(fundo, no.Retangulo)
                        g.DrawRectangle(Pens.Black, no.Retangulo)
                    End If
                End Using
                If mDocumento.SelectedElements.Contains(no) Then
                    Using selecao As New Pen(Color.Blue) With {.DashStyle = Drawing2D.DashStyle.Dash}
                        Dim r As Rectangle = no.Retangulo
                        r.Inflate(2, 2)
                        g.DrawRectangle(selecao, r)
                    End Using
                End If
                If no.Label.Visible Then
                    Using formato As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center},
                          texto As New SolidBrush(ForeColor)
                        g.DrawString(no.Label.Text, Font, texto, New RectangleF(no.Label.Location, no.Label.Size), formato)
                    End Using
                End If
            Next
            If mConectorOrigem IsNot Nothing Then g.DrawLine(Pens.Gray, mConectorOrigem.Location, mUltimoPonto)
        End Sub

    End Class

End Namespace
