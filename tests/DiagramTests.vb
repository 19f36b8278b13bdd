Imports DModeller
Imports Microsoft.VisualBasic.PowerPacks

Public Class DiagramTests

    ''' <summary>
    ''' A model with two measure groups: Orders uses Customer and Date, Returns uses Date.
    ''' </summary>
    Private Shared Function DiagramModel() As FModeller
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
        orders.DimensionUsages.Add(New CModel.DimensionUsage With {.DimensionID = customer.ID, .DimensionName = "Customer"})
        orders.DimensionUsages.Add(New CModel.DimensionUsage With {.DimensionID = day.ID, .DimensionName = "Date"})
        Dim returns As New CModel.MeasureGroup With {.ID = Guid.NewGuid, .MeasureGroupName = "Returns"}
        returns.DimensionUsages.Add(New CModel.DimensionUsage With {.DimensionID = day.ID, .DimensionName = "Date"})
        MGlobals.MyModel.MeasureGroups.AddRange({orders, returns})
        Return f
    End Function

    Private Shared Function Centre(ByVal box As Entity) As Drawing.Point
        Return New Drawing.Point(CInt(box.Left + box.Width / 2), CInt(box.Top + box.Height / 2))
    End Function

    <Fact>
    Public Sub DiagramShowsMeasureGroupDimensionsAndLines()
        UI.Run(Sub()
                   Dim f As FModeller = DiagramModel()
                   Dim diagrams As TreeNode = App.SelectNode(f, "Sales", "Diagrams")
                   Assert.Equal({"Orders", "Returns"}, diagrams.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
                   App.SelectNode(f, "Sales", "Diagrams", "Orders")
                   Dim d As FDiagram = f.frmDiagram
                   Assert.Equal("Diagram - Orders", f.DocMgr.ActiveTabbedDocument.TabText)
                   Assert.Equal("Orders", d.MeasureGroup.Label1.Text)
                   Assert.Equal(Drawing.Color.FromArgb(255, 255, 128).ToArgb(), d.MeasureGroup.Panel1.BackColor.ToArgb())
                   Assert.Equal({"Amount"}, d.MeasureGroup.ListBox1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
                   Assert.Equal({"Customer", "Date"}, d.Dimensions.Select(Function(x) x.Label1.Text).ToArray())
                   Assert.Equal({"Name", "City"}, d.Dimensions(0).ListBox1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
                   Assert.Equal(Drawing.Color.RoyalBlue, d.Dimensions(0).Panel1.BackColor)
                   Assert.Equal(2, d.ConnectorsExit.Count)
                   For i As Integer = 0 To 1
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
                   Dim box As Entity = d.Dimensions(1)
                   Dim before As Drawing.Point = box.Location
                   MGlobals.MyModel.ModelChanged = False
                   Raise.Event(box.Label1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                   Raise.Event(box.Label1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 45, 35, 0))
                   Raise.Event(box.Label1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 45, 35, 0))
                   Assert.Equal(New Drawing.Point(before.X + 40, before.Y + 30), box.Location)
                   Assert.Equal(Centre(box), d.ConnectorsExit(1).EndPoint)
                   Dim usage As CModel.DimensionUsage = MGlobals.MyModel.MeasureGroups(0).DimensionUsages(1)
                   Assert.Equal(box.Left, usage.DimensionLocation.DiagramX)
                   Assert.Equal(box.Top, usage.DimensionLocation.DiagramY)
                   Assert.Equal(d.MeasureGroup.Left, MGlobals.MyModel.MeasureGroups(0).MeasureGroupLocation.DiagramX)
                   Assert.True(MGlobals.MyModel.ModelChanged)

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
                   Dim oldBoxes As List(Of Entity) = d.Dimensions.ToList()
                   Dim oldLines As List(Of LineShape) = d.ConnectorsExit.ToList()
                   App.SelectNode(f, "Sales", "Diagrams", "Returns")
                   Assert.Equal("Returns", d.MeasureGroup.Label1.Text)
                   Assert.Equal({"Date"}, d.Dimensions.Select(Function(x) x.Label1.Text).ToArray())
                   Assert.Single(d.ConnectorsExit)
                   Assert.All(oldBoxes, Sub(b) Assert.True(b.IsDisposed))
                   Assert.All(oldLines, Sub(l) Assert.Null(l.Parent))
               End Sub)
    End Sub
End Class
