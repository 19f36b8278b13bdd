' Stand-in for Microsoft.VisualBasic.PowerPacks, whose line shapes the star diagram is drawn with;
' the library is not to be had. It holds only what FDiagram uses: a container control that draws
' its lines, and lines that redraw it when they move and leave it when disposed.
Namespace Microsoft.VisualBasic.PowerPacks

    Public Class ShapeContainer
        Inherits Control

        Friend ReadOnly Lines As New List(Of LineShape)

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            BackColor = Color.Transparent
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each line As LineShape In Lines
                e.Graphics.DrawLine(Pens.Black, line.StartPoint, line.EndPoint)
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
                    _parent.Invalidate()
                End If
                _parent = value
                If value IsNot Nothing Then
                    value.Lines.Add(Me)
                    value.Invalidate()
                End If
            End Set
        End Property

        Public Property StartPoint As Point
            Get
                Return _startPoint
            End Get
            Set(ByVal value As Point)
                _startPoint = value
                If _parent IsNot Nothing Then _parent.Invalidate()
            End Set
        End Property

        Public Property EndPoint As Point
            Get
                Return _endPoint
            End Get
            Set(ByVal value As Point)
                _endPoint = value
                If _parent IsNot Nothing Then _parent.Invalidate()
            End Set
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            Parent = Nothing
        End Sub
    End Class

End Namespace
