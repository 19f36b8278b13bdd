''' <summary>
''' A box on the diagram, shown as its own form, that the user can drag and resize. Holding the left
''' button over Label1, Panel1 or ListBox1 and moving the mouse moves the form. The move stops at
''' the left and top edges and redraws every connector from the measure group box to each dimension
''' box on FModeller.frmDiagram. When ListBox1 is hovered near its left, right or bottom edge,
''' resizeDir is set, which changes the cursor. The next press there hands the resize to Windows.
''' Releasing the mouse over the label, either panel or the list box writes every box's position and
''' size back to MyModel.
''' </summary>
Public Class Entity
    ''' <summary>
    ''' Cursor position inside the pressed control at MouseDown; each drag step shifts the form by
    ''' the current position minus these, so a MouseDown must come before any drag.
    ''' </summary>
    Dim x, y As Integer

    ''' <summary>
    ''' Width in pixels of the edge strip of ListBox1 in which hovering picks a resize direction.
    ''' </summary>
    Const BorderWidth As Integer = 10
    Public Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal Msg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Integer

    ''' <summary>
    ''' Win32 non-client left-press message; sent with a hit-test code, it makes Windows run its
    ''' standard sizing loop for that edge.
    ''' </summary>
    Const WM_NCLBUTTONDOWN As Integer = &HA1
    Const HTBORDER As Integer = 18
    Const HTBOTTOM As Integer = 15
    Const HTCAPTION As Integer = &H2
    Const HTLEFT As Integer = 10
    Const HTRIGHT As Integer = &HB

    Public Enum ResizeDirection
        None = 0
        Left = 1
        Right = 5
        Bottom = 7
    End Enum

    Dim _resizeDir As ResizeDirection = ResizeDirection.None
    ''' <summary>
    ''' The setter also swaps the cursor (horizontal arrows for Left or Right, vertical for Bottom,
    ''' default otherwise), so the cursor shows what a press will do.
    ''' </summary>
    Public Property resizeDir() As ResizeDirection
        Get
            Return _resizeDir
        End Get
        Set(ByVal value As ResizeDirection)
            _resizeDir = value
            Select Case value
                Case ResizeDirection.Left
                    Me.Cursor = Cursors.SizeWE
                Case ResizeDirection.Right
                    Me.Cursor = Cursors.SizeWE
                Case ResizeDirection.Bottom
                    Me.Cursor = Cursors.SizeNS
                Case Else
                    Me.Cursor = Cursors.Default
            End Select
        End Set
    End Property


    Private Sub MyMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseDown
        x = e.X
        y = e.Y
        ' When resizeDir is None, ResizeForm does nothing and the MouseMove events that follow
        ' drag the form instead.
        ResizeForm(resizeDir)

    End Sub

    Public Sub DrawLines()
        Dim i As Integer
        ' Connector i runs from the centre of MeasureGroup to the centre of Dimensions(i), so
        ' ConnectorsExit needs at least as many entries as Dimensions.
        For i = 0 To FModeller.frmDiagram.Dimensions.Count - 1
            ' AutoScrollPosition is zero or negative when the canvas is scrolled, so subtracting
            ' it gives canvas coordinates: Left 100, Width 50 and scroll X -30 give a start X of
            ' 100 + 25 + 30 = 155.
            FModeller.frmDiagram.ConnectorsExit(i).StartPoint = New Point(FModeller.frmDiagram.MeasureGroup.Left + (FModeller.frmDiagram.MeasureGroup.Width / 2) - FModeller.frmDiagram.DiagramCanvas.AutoScrollPosition.X, FModeller.frmDiagram.MeasureGroup.Top + (FModeller.frmDiagram.MeasureGroup.Height / 2) - FModeller.frmDiagram.DiagramCanvas.AutoScrollPosition.Y)
            FModeller.frmDiagram.ConnectorsExit(i).EndPoint = New Point(FModeller.frmDiagram.Dimensions.Item(i).Left + (FModeller.frmDiagram.Dimensions.Item(i).Width / 2) - FModeller.frmDiagram.DiagramCanvas.AutoScrollPosition.X, FModeller.frmDiagram.Dimensions.Item(i).Top + (FModeller.frmDiagram.Dimensions.Item(i).Height / 2) - FModeller.frmDiagram.DiagramCanvas.AutoScrollPosition.Y)
        Next

    End Sub
    Private Sub MyMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Left = Me.Left + e.X - x
            Me.Top = Me.Top + e.Y - y
            ' The clamp runs after the move, so dragging past the left or top edge pins the form
            ' at 0 rather than going negative.
            If Me.Left < 0 Then Me.Left = 0
            If Me.Top < 0 Then Me.Top = 0
            Call DrawLines()
        ElseIf e.Location.X < BorderWidth Then
            resizeDir = ResizeDirection.Left
        ElseIf e.Location.X > sender.Width - BorderWidth Then
            resizeDir = ResizeDirection.Right
        ElseIf e.Location.Y > sender.Height - BorderWidth Then
            resizeDir = ResizeDirection.Bottom
        Else
            resizeDir = ResizeDirection.None
        End If
    End Sub



    ''' <summary>
    ''' Label1 and Panel1 only move the form: they record the press point but never start a resize.
    ''' </summary>
    Private Sub Label1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseDown, Panel1.MouseDown
        x = e.X
        y = e.Y
    End Sub

    Private Sub Label1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove, Panel1.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Left = Me.Left + e.X - x
            Me.Top = Me.Top + e.Y - y
            If Me.Left < 0 Then Me.Left = 0
            If Me.Top < 0 Then Me.Top = 0
            Call DrawLines()
        End If
    End Sub

    Private Sub Entity_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ResizeForm(ByVal direction As ResizeDirection)
        Dim LParam As Integer
        ' Maps the direction to its Win32 hit-test code; -1 marks no resize.
        Select Case direction
            Case ResizeDirection.Left
                LParam = HTLEFT
            Case ResizeDirection.Right
                LParam = HTRIGHT
            Case ResizeDirection.Bottom
                LParam = HTBOTTOM
            Case Else
                LParam = -1
        End Select
        If LParam <> -1 Then
            ' The list box holds mouse capture after the press, so it is released first, letting
            ' Windows take the mouse for its sizing loop; the hit-test code goes in wParam, where
            ' WM_NCLBUTTONDOWN reads it.
            ReleaseCapture()
            SendMessage(Me.Handle, WM_NCLBUTTONDOWN, LParam, 0)
        End If
    End Sub

    ''' <summary>
    ''' Saves the place and size of the measure group box and every dimension box, not only this
    ''' one. Dimensions(i) must match DimensionUsages(i) of measure group iMeasure. Places are kept
    ''' in the canvas's own coordinates, as the lines are drawn, so a scrolled diagram reloads them
    ''' where they were left.
    ''' </summary>
    Private Sub StoreLocations()
        ' Set before any value is written, so the model is flagged as edited even when nothing
        ' actually moved.
        MyModel.ModelChanged = True

        Dim D As Integer
        Dim i As Integer

        D = FModeller.frmDiagram.iMeasure

        MyModel.MeasureGroups.Item(D).MeasureGroupLocation.DiagramY = FModeller.frmDiagram.MeasureGroup.Top - FModeller.frmDiagram.DiagramCanvas.AutoScrollPosition.Y
        MyModel.MeasureGroups.Item(D).MeasureGroupLocation.DiagramX = FModeller.frmDiagram.MeasureGroup.Left - FModeller.frmDiagram.DiagramCanvas.AutoScrollPosition.X
        MyModel.MeasureGroups.Item(D).MeasureGroupLocation.DiagramWidth = FModeller.frmDiagram.MeasureGroup.Width
        MyModel.MeasureGroups.Item(D).MeasureGroupLocation.DiagramHeight = FModeller.frmDiagram.MeasureGroup.Height


        ' The loop bound comes from the model's DimensionUsages, so Dimensions on the diagram must
        ' hold at least that many boxes.
        For i = 0 To MyModel.MeasureGroups.Item(D).DimensionUsages.Count - 1
            MyModel.MeasureGroups.Item(D).DimensionUsages.Item(i).DimensionLocation.DiagramY = FModeller.frmDiagram.Dimensions.Item(i).Top - FModeller.frmDiagram.DiagramCanvas.AutoScrollPosition.Y
            MyModel.MeasureGroups.Item(D).DimensionUsages.Item(i).DimensionLocation.DiagramX = FModeller.frmDiagram.Dimensions.Item(i).Left - FModeller.frmDiagram.DiagramCanvas.AutoScrollPosition.X
            MyModel.MeasureGroups.Item(D).DimensionUsages.Item(i).DimensionLocation.DiagramWidth = FModeller.frmDiagram.Dimensions.Item(i).Width
            MyModel.MeasureGroups.Item(D).DimensionUsages.Item(i).DimensionLocation.DiagramHeight = FModeller.frmDiagram.Dimensions.Item(i).Height
        Next


    End Sub

    Private Sub Label1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseUp
        ' Releasing after a drag or a resize persists the new layout at once, so the model follows
        ' every gesture.
        StoreLocations()

    End Sub


    Private Sub Label1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseWheel

    End Sub

    Private Sub ListBox1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseUp

        StoreLocations()
    End Sub

    Private Sub Panel1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseUp
        StoreLocations()
    End Sub

    Private Sub Panel2_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseUp

        StoreLocations()
    End Sub
End Class
