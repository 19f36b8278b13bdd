' Stand-in for Microsoft.VisualBasic.PowerPacks, whose line shapes the star diagram is drawn with;
' the library is not to be had. It holds only what FDiagram uses: a container that draws its lines,
' and lines that redraw it when they move and leave it when disposed.
Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>
    ''' Draws its lines on its parent's own surface, behind the boxes that share that parent; the
    ''' container stays out of sight, since under Mono a control over them would hide them.
    ''' </summary>
    Public Class ShapeContainer
        Inherits Control

        Friend ReadOnly Lines As New List(Of LineShape)
        Private surface As Control

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            If surface IsNot Nothing Then RemoveHandler surface.Paint, AddressOf PaintLines
            surface = Parent
            If surface IsNot Nothing Then AddHandler surface.Paint, AddressOf PaintLines
            Visible = False
            Redraw()
        End Sub

        Friend Sub Redraw()
            If surface IsNot Nothing Then surface.Invalidate()
        End Sub

        ''' <summary>
        ''' The points are in the scrolled surface's own coordinates, so the scroll offset is added.
        ''' </summary>
        Private Sub PaintLines(ByVal sender As Object, ByVal e As PaintEventArgs)
            Dim offset As Point = If(TypeOf surface Is ScrollableControl, CType(surface, ScrollableControl).AutoScrollPosition, Point.Empty)
            For Each line As LineShape In Lines
                e.Graphics.DrawLine(Pens.Black, line.StartPoint + New Size(offset), line.EndPoint + New Size(offset))
            Next
        End Sub
    End Class

    Public Class LineShape
        Implements IDisposable

        Private _parent As ShapeContainer
        Private _startPoint As Point
        Private _endPoint As Point

        Public Property Parent As ShapeContainer
            Get
                Return _parent
            End Get
            Set(ByVal value As ShapeContainer)
                If _parent IsNot Nothing Then
                    _parent.Lines.Remove(Me)
                    _parent.Redraw()
                End If
                _parent = value
                If value IsNot Nothing Then
                    value.Lines.Add(Me)
                    value.Redraw()
                End If
            End Set
        End Property

        Public Property StartPoint As Point
            Get
                Return _startPoint
            End Get
            Set(ByVal value As Point)
                _startPoint = value
                If _parent IsNot Nothing Then _parent.Redraw()
            End Set
        End Property

        Public Property EndPoint As Point
            Get
                Return _endPoint
            End Get
            Set(ByVal value As Point)
                _endPoint = value
                If _parent IsNot Nothing Then _parent.Redraw()
            End Set
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            Parent = Nothing
        End Sub
    End Class

End Namespace
