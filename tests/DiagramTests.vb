Imports DModeller
Imports Microsoft.VisualBasic.PowerPacks

''' <summary>
''' Checks a measure group's diagram end to end. DiagramModel builds a Sales model in code, and
''' selecting a node under Diagrams opens f.frmDiagram. Each test then reads the form's measure
''' group box, its dimension boxes (Entity) and the connector lines (LineShape). Drags raise mouse
''' down, move and up on a box's Label1, and the results are read back from the DiagramLocation
''' values stored in MGlobals.MyModel. The same diagram form is reused when another measure group is
''' chosen, and reopening a diagram draws it from the stored places, which the later tests rely on.
''' </summary>
Public Class DiagramTests

    ''' <summary>
    ''' A model with two measure groups: Orders uses Customer and Date, Returns uses Date.
    ''' </summary>
    Private Shared Function DiagramModel() As FModeller
        ' The model is filled straight into MGlobals.MyModel after NewModel, without the editors;
        ' the dimensions are added before the measure groups whose usages point at their IDs.
        Dim f As FModeller = App.Restart()
        App.NewModel(f, "Sales", IO.Path.Combine(App.NewFolder(), "Sales.kimball"))
        Dim customer As New CModel.Dimension With {.ID = Guid.NewGuid, .DimensionName = "Customer"}
        customer.Attributes.Add(New CModel.Attribute With {.Name = "Name"})
        customer.Attributes.Add(New CModel.Attribute With {.Name = "City"})
        Dim day As New CModel.Dimension With {.ID = Guid.NewGuid, .DimensionName = "Date"}
        day.Attributes.Add(New CModel.Attribute With {.Name = "Month"})
        MGlobals.MyModel.Dimensions.AddRange({customer, day})
        Dim orders As New CModel.MeasureGroup With {.ID = Guid.NewGuid, .MeasureGroupName = "Orders"}
        orders.Facts.Add(New CModel.Fact With {.Name = "Amount"})
        ' Each usage carries both the dimension's ID and its name.
        orders.DimensionUsages.Add(New CModel.DimensionUsage With {.DimensionID = customer.ID, .DimensionName = "Customer"})
        orders.DimensionUsages.Add(New CModel.DimensionUsage With {.DimensionID = day.ID, .DimensionName = "Date"})
        Dim returns As New CModel.MeasureGroup With {.ID = Guid.NewGuid, .MeasureGroupName = "Returns"}
        returns.DimensionUsages.Add(New CModel.DimensionUsage With {.DimensionID = day.ID, .DimensionName = "Date"})
        MGlobals.MyModel.MeasureGroups.AddRange({orders, returns})
        Return f
    End Function

    Private Shared Function Centre(ByVal box As Entity) As Drawing.Point
        ' Width / 2 is a Double division and CInt rounds half to even: a box at Left 10 with Width
        ' 151 gives 10 + 75.5 = 85.5, which becomes 86.
        Return New Drawing.Point(CInt(box.Left + box.Width / 2), CInt(box.Top + box.Height / 2))
    End Function

    <Fact>
    Public Sub DiagramShowsMeasureGroupDimensionsAndLines()
        UI.Run(Sub()
                   Dim f As FModeller = DiagramModel()
                   Dim diagrams As TreeNode = App.SelectNode(f, "Sales", "Diagrams")
                   ' Diagrams lists one node per measure group, in the model's order.
                   Assert.Equal({"Orders", "Returns"}, diagrams.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
                   App.SelectNode(f, "Sales", "Diagrams", "Orders")
                   ' f.frmDiagram is the diagram form opened by selecting Orders; its tab title is
                   ' "Diagram - " followed by the group name.
                   Dim d As FDiagram = f.frmDiagram
                   Assert.Equal("Diagram - Orders", f.DocMgr.ActiveTabbedDocument.TabText)
                   Assert.Equal("Orders", d.MeasureGroup.Label1.Text)
                   ' ToArgb compares the colour value only, since Color equality also weighs
                   ' whether a colour is named; the RoyalBlue check below needs BackColor to be
                   ' that named colour.
                   Assert.Equal(Drawing.Color.FromArgb(255, 255, 128).ToArgb(), d.MeasureGroup.Panel1.BackColor.ToArgb())
                   Assert.Equal({"Amount"}, d.MeasureGroup.ListBox1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
                   Assert.Equal({"Customer", "Date"}, d.Dimensions.Select(Function(x) x.Label1.Text).ToArray())
                   Assert.Equal({"Name", "City"}, d.Dimensions(0).ListBox1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
                   Assert.Equal(Drawing.Color.RoyalBlue, d.Dimensions(0).Panel1.BackColor)
                   ' Orders has two usages, so two lines.
                   Assert.Equal(2, d.ConnectorsExit.Count)
                   For i As Integer = 0 To 1
                       ' Line i runs from the measure group's centre to the centre of dimension
                       ' box i, in usage order, and a Parent shows the line is placed on a
                       ' container.
                       Assert.Equal(Centre(d.MeasureGroup), d.ConnectorsExit(i).StartPoint)
                       Assert.Equal(Centre(d.Dimensions(i)), d.ConnectorsExit(i).EndPoint)
                       Assert.NotNull(d.ConnectorsExit(i).Parent)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub DraggingABoxMovesItsLinesAndStoresEveryPlace()
        UI.Run(Sub()
                   Dim f As FModeller = DiagramModel()
                   App.SelectNode(f, "Sales", "Diagrams")
                   App.SelectNode(f, "Sales", "Diagrams", "Orders")
                   Dim d As FDiagram = f.frmDiagram
                   ' Dimensions(1) is Date, the second usage of Orders.
                   Dim box As Entity = d.Dimensions(1)
                   Dim before As Drawing.Point = box.Location
                   ' Cleared so the last check proves the drag itself marked the model changed.
                   MGlobals.MyModel.ModelChanged = False
                   Drag(box, 40, 30)
                   Assert.Equal(New Drawing.Point(before.X + 40, before.Y + 30), box.Location)
                   Assert.Equal(Centre(box), d.ConnectorsExit(1).EndPoint)
                   ' The stored place of the dragged box is its Left and Top after the drag, and
                   ' the measure group's own place is stored too, though it did not move.
                   Dim usage As CModel.DimensionUsage = MGlobals.MyModel.MeasureGroups(0).DimensionUsages(1)
                   Assert.Equal(box.Left, usage.DimensionLocation.DiagramX)
                   Assert.Equal(box.Top, usage.DimensionLocation.DiagramY)
                   Assert.Equal(d.MeasureGroup.Left, MGlobals.MyModel.MeasureGroups(0).MeasureGroupLocation.DiagramX)
                   Assert.True(MGlobals.MyModel.ModelChanged)

                   ' Switching to Returns and back redraws Orders from the stored places, so the
                   ' moved box must come back where it was dropped.
                   App.SelectNode(f, "Sales", "Diagrams", "Returns")
                   App.SelectNode(f, "Sales", "Diagrams", "Orders")
                   Assert.Equal(New Drawing.Point(before.X + 40, before.Y + 30), f.frmDiagram.Dimensions(1).Location)
               End Sub)
    End Sub

    <Fact>
    Public Sub AnotherMeasureGroupReplacesBoxesAndLines()
        UI.Run(Sub()
                   Dim f As FModeller = DiagramModel()
                   App.SelectNode(f, "Sales", "Diagrams")
                   App.SelectNode(f, "Sales", "Diagrams", "Orders")
                   Dim d As FDiagram = f.frmDiagram
                   ' Copies are taken because the same form d rebuilds its lists when another
                   ' group is chosen.
                   Dim oldBoxes As List(Of Entity) = d.Dimensions.ToList()
                   Dim oldLines As List(Of LineShape) = d.ConnectorsExit.ToList()
                   App.SelectNode(f, "Sales", "Diagrams", "Returns")
                   Assert.Equal("Returns", d.MeasureGroup.Label1.Text)
                   Assert.Equal({"Date"}, d.Dimensions.Select(Function(x) x.Label1.Text).ToArray())
                   Assert.Single(d.ConnectorsExit)
                   ' The old boxes are disposed and the old lines taken off their container, not
                   ' just hidden.
                   Assert.All(oldBoxes, Sub(b) Assert.True(b.IsDisposed))
                   Assert.All(oldLines, Sub(l) Assert.Null(l.Parent))
               End Sub)
    End Sub

    ''' <summary>
    ''' Button down at (5, 5) inside Label1, a move to (5 + dx, 5 + dy) and a button up there; with
    ''' dx 40 and dy 30 the move goes to (45, 35), and the box is expected to shift by (40, 30).
    ''' </summary>
    Private Shared Sub Drag(ByVal box As Entity, ByVal dx As Integer, ByVal dy As Integer)
        Raise.Event(box.Label1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Raise.Event(box.Label1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 5 + dx, 5 + dy, 0))
        Raise.Event(box.Label1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5 + dx, 5 + dy, 0))
    End Sub

    <Fact>
    Public Sub DeletedDimensionLeavesNoUsageAndTheDiagramDrags()
        UI.Run(Sub()
                   Dim f As FModeller = DiagramModel()
                   App.SelectNode(f, "Sales", "Dimensions")
                   Dim editor As FDimensions = CType(App.ActiveEditor(f), FDimensions)
                   ' Row 1 is the second dimension, Date, which Delete removes.
                   editor.grdDimensions.CurrentCell = editor.grdDimensions(1, 1)
                   editor.btnDelete.PerformClick()
                   ' Deleting Date drops its usages from both groups: Orders keeps Customer, and
                   ' Returns keeps none.
                   Assert.Equal({"Customer"}, MGlobals.MyModel.MeasureGroups(0).DimensionUsages.Select(Function(u) u.DimensionName).ToArray())
                   Assert.Empty(MGlobals.MyModel.MeasureGroups(1).DimensionUsages)
                   App.SelectNode(f, "Sales", "Diagrams")
                   App.SelectNode(f, "Sales", "Diagrams", "Orders")
                   Dim box As Entity = f.frmDiagram.Dimensions.Single()
                   Assert.Single(f.frmDiagram.ConnectorsExit)
                   ' Dragging the one remaining box stores its place on usage 0, the index
                   ' Customer has once Date is gone.
                   Drag(box, 40, 30)
                   Assert.Equal(box.Top, MGlobals.MyModel.MeasureGroups(0).DimensionUsages(0).DimensionLocation.DiagramY)
                   App.SelectNode(f, "Sales", "Bus Matrix")
                   Dim matrix As FMatrix = CType(App.ActiveEditor(f), FMatrix)
                   ' The bus matrix has one column left, Customer, and its first cell is ticked.
                   Assert.Equal({"Customer"}, matrix.grdMatrix.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText).ToArray())
                   Assert.Equal(True, matrix.grdMatrix(0, 0).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub BoxDraggedOnAScrolledDiagramReopensWhereItWasLeft()
        UI.Run(Sub()
                   Dim f As FModeller = DiagramModel()
                   ' A box far down gives the canvas room to scroll.
                   MGlobals.MyModel.MeasureGroups(0).DimensionUsages(0).DimensionLocation = New CModel.DiagramLocation With {.DiagramY = 1500, .DiagramWidth = 150, .DiagramHeight = 150}
                   App.SelectNode(f, "Sales", "Diagrams")
                   App.SelectNode(f, "Sales", "Diagrams", "Orders")
                   Dim d As FDiagram = f.frmDiagram
                   ' Both places are read before scrolling.
                   Dim groupAt As Drawing.Point = d.MeasureGroup.Location
                   Dim boxAt As Drawing.Point = d.Dimensions(1).Location
                   ' AutoScrollPosition is set with positive offsets but reads back negated, hence
                   ' -60.
                   d.DiagramCanvas.AutoScrollPosition = New Drawing.Point(0, 60)
                   Assert.Equal(-60, d.DiagramCanvas.AutoScrollPosition.Y)
                   Drag(d.Dimensions(1), 40, 80)
                   ' Closing the tab makes the reopen below build the diagram afresh from the
                   ' model.
                   f.DocMgr.ActiveTabbedDocument.Close()
                   App.SelectNode(f, "Sales", "Diagrams", "Returns")
                   App.SelectNode(f, "Sales", "Diagrams", "Orders")
                   Assert.Equal(groupAt, f.frmDiagram.MeasureGroup.Location)
                   ' boxAt was read before the 60-pixel scroll, so the box reappearing at boxAt
                   ' plus (40, 80) shows the scroll offset did not end up in the stored place.
                   Assert.Equal(New Drawing.Point(boxAt.X + 40, boxAt.Y + 80), f.frmDiagram.Dimensions(1).Location)
               End Sub)
    End Sub
End Class
