Imports DModeller

Public Class EditorTests

    Private Shared Function OpenModel() As FModeller
        Dim f As FModeller = App.Restart()
        App.NewModel(f, "Sales", IO.Path.Combine(App.NewFolder(), "Sales.kimball"))
        Return f
    End Function

    Private Shared Function Children(ByVal node As TreeNode) As String()
        Return node.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray()
    End Function

    <Fact>
    Public Sub SubjectAreasInsertRenameDeleteFollowTree()
        UI.Run(Sub()
                   Dim f As FModeller = OpenModel()
                   Dim folder As TreeNode = App.SelectNode(f, "Sales", "Subject Areas")
                   Dim editor As FSubjectAreas = CType(App.ActiveEditor(f), FSubjectAreas)
                   ' The Insert key and the Insert menu item are two routes to the same insert, so
                   ' two children both titled "[New]" are expected before either is named.
                   Raise.KeyDown(editor.grdSubjectAreas, Keys.Insert)
                   editor.InsertToolStripMenuItem.PerformClick()
                   Assert.Equal({"[New]", "[New]"}, Children(folder))
                   ' Values are set straight on the cells, without an edit session, and must still
                   ' reach the model: the first node becomes Orders while the second stays [New],
                   ' and row 0 gets its AnalysisArea.
                   editor.grdSubjectAreas.Item(FSubjectAreas.COL_SUBJECT_AREA, 0).Value = "Orders"
                   editor.grdSubjectAreas.Item(FSubjectAreas.COL_ANALYSIS_AREAS, 0).Value = "Sales"
                   Assert.Equal({"Orders", "[New]"}, Children(folder))
                   Assert.Equal("Sales", MGlobals.MyModel.SubjectAreas(0).AnalysisArea)
                   ' The delete is expected to take out the Orders row, leaving one unnamed
                   ' subject area in the model and one "[New]" node in the tree.
                   editor.DeleteToolStripMenuItem.PerformClick()
                   Assert.Equal({"[New]"}, Children(folder))
                   Assert.Equal(1, MGlobals.MyModel.SubjectAreas.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub SubjectAreaTabTicksMeasureGroupsIntoTheList()
        UI.Run(Sub()
                   Dim f As FModeller = OpenModel()
                   ' The two measure groups and the subject area go straight into the model before
                   ' any node is selected, so the editors load them when they open.
                   MGlobals.MyModel.MeasureGroups.Add(New CModel.MeasureGroup With {.ID = Guid.NewGuid, .MeasureGroupName = "Orders"})
                   MGlobals.MyModel.MeasureGroups.Add(New CModel.MeasureGroup With {.ID = Guid.NewGuid, .MeasureGroupName = "Returns"})
                   MGlobals.MyModel.SubjectAreas.Add(New CModel.SubjectArea With {.ID = Guid.NewGuid, .SubjectAreaName = "Retail"})
                   App.SelectNode(f, "Sales", "Subject Areas")
                   App.SelectNode(f, "Sales", "Subject Areas", "Retail")
                   Dim editor As FSubjectArea = CType(App.ActiveEditor(f), FSubjectArea)
                   ' Column 0 of grdMeasureGroups holds the tick; rows 0 and 1 are Orders and
                   ' Returns, in the order they were added to the model.
                   editor.grdMeasureGroups.Item(0, 0).Value = True
                   editor.grdMeasureGroups.Item(0, 1).Value = True
                   ' Renaming in the text box is expected to rename the selected tree node at
                   ' once, without leaving the tab.
                   editor.txtName.Text = "Shops"
                   Assert.Equal("Shops", f.treeExplorer.SelectedNode.Text)
                   ' SelectNode returns the folder node, and FindForm on its TreeView gives back
                   ' the main window, whose active editor is now the list. Its measure groups
                   ' column is expected to join the ticked names in model order with ", ", giving
                   ' "Orders, Returns".
                   Dim list As FSubjectAreas = CType(App.ActiveEditor(App.SelectNode(f, "Sales", "Subject Areas").TreeView.FindForm()), FSubjectAreas)
                   Assert.Equal("Orders, Returns", list.grdSubjectAreas.Item(FSubjectAreas.COL_MEASUREGROUPS, 0).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub DimensionsInsertGetsKeyAndAuditColumnsRenameAndDelete()
        UI.Run(Sub()
                   Dim f As FModeller = OpenModel()
                   Dim folder As TreeNode = App.SelectNode(f, "Sales", "Dimensions")
                   Dim editor As FDimensions = CType(App.ActiveEditor(f), FDimensions)
                   ' An insert from the button is expected to give a dimension with 7 columns.
                   ' These are the surrogate key at position 0 and then six audit columns starting
                   ' with ETL_ID, the same six the drop test below lists by name.
                   editor.btnInsert.PerformClick()
                   ' Column 1 of grdDimensions is the name; setting it must rename both the
                   ' model's dimension and its tree node.
                   editor.grdDimensions(1, 0).Value = "Customer"
                   Dim d As CModel.Dimension = MGlobals.MyModel.Dimensions(0)
                   Assert.Equal("Customer", d.DimensionName)
                   Assert.Equal({"Customer"}, Children(folder))
                   Assert.Equal(7, d.Columns.Count)
                   Assert.True(d.Columns(0).SurrogateKey)
                   Assert.Equal("ETL_ID", d.Columns(1).ColumnName)
                   ' With the only row current, the delete is expected to empty both the model's
                   ' list and the folder.
                   editor.btnDelete.PerformClick()
                   Assert.Empty(MGlobals.MyModel.Dimensions)
                   Assert.Empty(Children(folder))
               End Sub)
    End Sub

    <Fact>
    Public Sub DroppedTableMakesDimensionWithAttributesKeyAndColumnsShownInItsTab()
        UI.Run(Sub()
                   Dim f As FModeller = OpenModel()
                   App.SelectNode(f, "Sales", "Dimensions")
                   Dim editor As FDimensions = CType(App.ActiveEditor(f), FDimensions)
                   ' The table node carries two columns, Name and City; dropping it on the grid's
                   ' last row is expected to make one dimension named after the table.
                   Raise.DropOnLastRow(editor.grdDimensions, Raise.TableNode(f, "Customer", "Name", "City"))
                   Dim d As CModel.Dimension = MGlobals.MyModel.Dimensions.Single()
                   Assert.Equal({"Name", "City"}, d.Attributes.Select(Function(a) a.Name).ToArray())
                   ' The column order is expected to be the key (table name plus "Key"), then the
                   ' dropped columns in drop order, then the six audit columns: 1 + 2 + 6 = 9.
                   Assert.Equal({"CustomerKey", "Name", "City", "ETL_ID", "ETL_StartDate", "ETL_EndDate", "ETL_UpdatedBy", "ETL_RowChangeReason", "ETL_ETLDate"}, d.Columns.Select(Function(c) c.ColumnName).ToArray())

                   Dim node As TreeNode = App.SelectNode(f, "Sales", "Dimensions", "Customer")
                   Dim tab As FDimension = CType(App.ActiveEditor(f), FDimension)
                   Assert.Equal("Dimension - Customer", f.DocMgr.ActiveTabbedDocument.TabText)
                   ' Each grid shows one row past its data, the new-row line, so 2 attributes give
                   ' 3 rows and 9 columns give 10.
                   Assert.Equal(3, tab.grdAttributes.RowCount)
                   Assert.Equal(10, tab.grdColumns.RowCount)
                   Assert.Equal({"Name", "City"}, Children(node))
                   ' Renaming attribute row 1 must reach both the tree node under the dimension
                   ' and Attributes(1) in the model.
                   tab.grdAttributes(FDimension.COL_NAME, 1).Value = "Town"
                   Assert.Equal({"Name", "Town"}, Children(node))
                   Assert.Equal("Town", d.Attributes(1).Name)
               End Sub)
    End Sub

    <Fact>
    Public Sub MeasureGroupsInsertStandardRenameAggregateAndDeleteOne()
        UI.Run(Sub()
                   Dim f As FModeller = OpenModel()
                   Dim folder As TreeNode = App.SelectNode(f, "Sales", "Measure Groups")
                   Dim editor As FMeasureGroups = CType(App.ActiveEditor(f), FMeasureGroups)
                   ' The button and the menu item are both expected to add a group of type
                   ' Standard.
                   editor.btnInsert.PerformClick()
                   editor.InsertToolStripMenuItem.PerformClick()
                   Assert.Equal({"Standard", "Standard"}, MGlobals.MyModel.MeasureGroups.Select(Function(m) m.MeasureGroupType).ToArray())
                   ' Column 1 is the name and column 2 the type, so row 0 becomes Orders of type
                   ' Aggregate and row 1 becomes Returns, still Standard.
                   editor.grdMeasureGroups.Item(1, 0).Value = "Orders"
                   editor.grdMeasureGroups.Item(2, 0).Value = "Aggregate"
                   editor.grdMeasureGroups.Item(1, 1).Value = "Returns"
                   Assert.Equal({"Orders", "Returns"}, Children(folder))
                   Assert.Equal("Aggregate", MGlobals.MyModel.MeasureGroups(0).MeasureGroupType)
                   ' The selection is cleared first so that only row 1 is selected; the delete is
                   ' expected to act on that selected row and leave Orders.
                   editor.grdMeasureGroups.ClearSelection()
                   editor.grdMeasureGroups.Rows(1).Selected = True
                   editor.DeleteToolStripMenuItem.PerformClick()
                   Assert.Equal({"Orders"}, MGlobals.MyModel.MeasureGroups.Select(Function(m) m.MeasureGroupName).ToArray())
                   Assert.Equal({"Orders"}, Children(folder))
               End Sub)
    End Sub

    <Fact>
    Public Sub DroppedTableMakesMeasureGroupWithFactsShownInItsTab()
        UI.Run(Sub()
                   Dim f As FModeller = OpenModel()
                   App.SelectNode(f, "Sales", "Measure Groups")
                   Dim editor As FMeasureGroups = CType(App.ActiveEditor(f), FMeasureGroups)
                   ' Dropping OrderLines with Quantity and Amount is expected to give one measure
                   ' group named after the table, with facts in drop order and OrderLinesKey as
                   ' column 0.
                   Raise.DropOnLastRow(editor.grdMeasureGroups, Raise.TableNode(f, "OrderLines", "Quantity", "Amount"))
                   Dim mg As CModel.MeasureGroup = MGlobals.MyModel.MeasureGroups.Single()
                   Assert.Equal("OrderLines", mg.MeasureGroupName)
                   Assert.Equal({"Quantity", "Amount"}, mg.Facts.Select(Function(x) x.Name).ToArray())
                   Assert.Equal("OrderLinesKey", mg.Columns(0).ColumnName)

                   Dim node As TreeNode = App.SelectNode(f, "Sales", "Measure Groups", "OrderLines")
                   Dim tab As FMeasureGroup = CType(App.ActiveEditor(f), FMeasureGroup)
                   Assert.Equal("Measure Group - OrderLines", f.DocMgr.ActiveTabbedDocument.TabText)
                   ' The 2 facts plus the new-row line make 3 rows; the column grid likewise runs
                   ' one row past mg.Columns.Count, whatever that count is.
                   Assert.Equal(3, tab.grdFacts.RowCount)
                   Assert.Equal(mg.Columns.Count + 1, tab.grdColumns.RowCount)
                   Assert.Equal({"Quantity", "Amount"}, Children(node))
               End Sub)
    End Sub

    <Fact>
    Public Sub BusMatrixTickAddsUsageUntickRemovesItAndKeepsNotes()
        UI.Run(Sub()
                   Dim f As FModeller = OpenModel()
                   MGlobals.MyModel.Dimensions.Add(New CModel.Dimension With {.ID = Guid.NewGuid, .DimensionName = "Customer"})
                   MGlobals.MyModel.Dimensions.Add(New CModel.Dimension With {.ID = Guid.NewGuid, .DimensionName = "Date"})
                   MGlobals.MyModel.MeasureGroups.Add(New CModel.MeasureGroup With {.ID = Guid.NewGuid, .MeasureGroupName = "Orders"})
                   App.SelectNode(f, "Sales", "Bus Matrix")
                   Dim matrix As FMatrix = CType(App.ActiveEditor(f), FMatrix)
                   ' Dimensions become columns in model order and measure groups become rows, so
                   ' the one group gives one row.
                   Assert.Equal({"Customer", "Date"}, matrix.grdMatrix.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText).ToArray())
                   Assert.Equal(1, matrix.grdMatrix.RowCount)
                   ' ModelChanged is cleared here so that the next assert shows the tick by itself
                   ' marks the model changed.
                   MGlobals.MyModel.ModelChanged = False
                   Tick(matrix, 1, True)
                   Assert.True(MGlobals.MyModel.ModelChanged)
                   ' Selecting Bus Matrix again reloads the grid, and the tick must survive it:
                   ' Customer unticked, Date ticked.
                   App.SelectNode(f, "Sales", "Bus Matrix")
                   Assert.Equal({False, True}, {matrix.grdMatrix(0, 0).FormattedValue, matrix.grdMatrix(1, 0).FormattedValue})
                   ' The notes box follows the current cell: with the Date cell current, text
                   ' typed into txtNotes is expected to land in the Notes of that cell's usage.
                   matrix.grdMatrix.CurrentCell = matrix.grdMatrix(1, 0)
                   matrix.txtNotes.Text = "By order date"
                   Dim usage As CModel.DimensionUsage = MGlobals.MyModel.MeasureGroups(0).DimensionUsages.Single()
                   Assert.Equal("Date", usage.DimensionName)
                   Assert.Equal("By order date", usage.Notes)

                   ' Column 4 of the measure groups list is expected to name the dimensions the
                   ' group uses, which here is only Date.
                   Dim list As FMeasureGroups = CType(App.ActiveEditor(App.SelectNode(f, "Sales", "Measure Groups").TreeView.FindForm()), FMeasureGroups)
                   Assert.Equal("Date", list.grdMeasureGroups.Item(4, 0).Value)

                   App.SelectNode(f, "Sales", "Bus Matrix")
                   ' Unticking is expected to remove the usage itself, note included, not just
                   ' clear a flag.
                   Tick(matrix, 1, False)
                   Assert.Empty(MGlobals.MyModel.MeasureGroups(0).DimensionUsages)
               End Sub)
    End Sub

    ''' <summary>
    ''' Clicks a bus matrix check box: the cell becomes current, its value flips and the edit ends.
    ''' </summary>
    Private Shared Sub Tick(ByVal matrix As FMatrix, ByVal column As Integer, ByVal value As Boolean)
        Dim grid As DataGridView = matrix.grdMatrix
        ' Only row 0 exists in these tests. The cell must be current before BeginEdit, because
        ' editing always applies to the current cell.
        grid.CurrentCell = grid(column, 0)
        ' The argument only concerns selecting text, which means nothing for a check box; the call
        ' just puts the cell into edit mode so its editing value can be set.
        grid.BeginEdit(False)
        ' EditingCellFormattedValue changes the pending edit value, not the cell's Value; the
        ' change only takes effect when the edit is committed.
        CType(grid.CurrentCell, DataGridViewCheckBoxCell).EditingCellFormattedValue = value
        ' Marking the cell dirty raises CurrentCellDirtyStateChanged as a real click would, and
        ' gives EndEdit a pending change to commit.
        grid.NotifyCurrentCellDirty(True)
        grid.EndEdit()
    End Sub

    <Fact>
    Public Sub ExplorerDeleteRemovesDimensionMeasureGroupAndSubjectArea()
        UI.Run(Sub()
                   Dim f As FModeller = OpenModel()
                   MGlobals.MyModel.Dimensions.Add(New CModel.Dimension With {.ID = Guid.NewGuid, .DimensionName = "Customer"})
                   MGlobals.MyModel.MeasureGroups.Add(New CModel.MeasureGroup With {.ID = Guid.NewGuid, .MeasureGroupName = "Orders"})
                   MGlobals.MyModel.SubjectAreas.Add(New CModel.SubjectArea With {.ID = Guid.NewGuid, .SubjectAreaName = "Retail"})
                   ' Each pair is a folder and an item in it. The folder is opened first, then the
                   ' item is selected and removed through the explorer's delete menu item, and the
                   ' folder is expected to end up empty.
                   For Each path As String() In {New String() {"Dimensions", "Customer"}, New String() {"Measure Groups", "Orders"}, New String() {"Subject Areas", "Retail"}}
                       App.SelectNode(f, "Sales", path(0))
                       App.SelectNode(f, "Sales", path(0), path(1))
                       f.DeleteExplorerTreeMenuItem.PerformClick()
                       Assert.Empty(App.SelectNode(f, "Sales", path(0)).Nodes)
                   Next
                   Assert.Empty(MGlobals.MyModel.Dimensions)
                   Assert.Empty(MGlobals.MyModel.MeasureGroups)
                   Assert.Empty(MGlobals.MyModel.SubjectAreas)
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteOnTheFirstMeasureGroupRemovesThatOneOnly()
        UI.Run(Sub()
                   Dim f As FModeller = OpenModel()
                   For Each name As String In {"Orders", "Returns", "Stock"}
                       MGlobals.MyModel.MeasureGroups.Add(New CModel.MeasureGroup With {.ID = Guid.NewGuid, .MeasureGroupName = name})
                   Next
                   App.SelectNode(f, "Sales", "Measure Groups")
                   ' No row is chosen before the delete, so it is expected to act on the first
                   ' row, Orders, and keep Returns and Stock in their order.
                   CType(App.ActiveEditor(f), FMeasureGroups).DeleteToolStripMenuItem.PerformClick()
                   Assert.Equal({"Returns", "Stock"}, MGlobals.MyModel.MeasureGroups.Select(Function(m) m.MeasureGroupName).ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub SubjectAreaRenamedInItsTabStaysWhenTheListReloads()
        UI.Run(Sub()
                   Dim f As FModeller = OpenModel()
                   MGlobals.MyModel.SubjectAreas.Add(New CModel.SubjectArea With {.ID = Guid.NewGuid, .SubjectAreaName = "Retail", .AnalysisArea = "Sales"})
                   App.SelectNode(f, "Sales", "Subject Areas")
                   App.SelectNode(f, "Sales", "Subject Areas", "Retail")
                   Dim tab As FSubjectArea = CType(App.ActiveEditor(f), FSubjectArea)
                   ' Both the name and the analysis area are edited in the tab; the checks below
                   ' confirm the list does not overwrite them with stale values when it reloads.
                   tab.txtName.Text = "Shops"
                   tab.txtAnalysisArea.Text = "Stores"
                   ' Selecting the folder again reloads the list from the model, so row 0 must
                   ' read Shops and Stores.
                   Dim folder As TreeNode = App.SelectNode(f, "Sales", "Subject Areas")
                   Dim list As FSubjectAreas = CType(App.ActiveEditor(f), FSubjectAreas)
                   Assert.Equal({"Shops", "Stores"}, {list.grdSubjectAreas.Item(FSubjectAreas.COL_SUBJECT_AREA, 0).Value, list.grdSubjectAreas.Item(FSubjectAreas.COL_ANALYSIS_AREAS, 0).Value})
                   Assert.Equal({"Shops"}, Children(folder))
                   Assert.Equal("Stores", MGlobals.MyModel.SubjectAreas.Single().AnalysisArea)
               End Sub)
    End Sub

    <Fact>
    Public Sub BusMatrixReloadKeepsAUsageNote()
        UI.Run(Sub()
                   Dim f As FModeller = OpenModel()
                   Dim customer As New CModel.Dimension With {.ID = Guid.NewGuid, .DimensionName = "Customer"}
                   MGlobals.MyModel.Dimensions.Add(customer)
                   Dim mg As New CModel.MeasureGroup With {.ID = Guid.NewGuid, .MeasureGroupName = "Sales"}
                   ' The usage is linked by DimensionID, so cell (0,0) shows as ticked when the
                   ' matrix loads and the note typed next belongs to it.
                   mg.DimensionUsages.Add(New CModel.DimensionUsage With {.DimensionID = customer.ID, .DimensionName = "Customer"})
                   MGlobals.MyModel.MeasureGroups.Add(mg)
                   App.SelectNode(f, "Sales", "Bus Matrix")
                   Dim matrix As FMatrix = CType(App.ActiveEditor(f), FMatrix)
                   matrix.grdMatrix.CurrentCell = matrix.grdMatrix(0, 0)
                   matrix.txtNotes.Text = "By buyer"
                   ' The test leaves the matrix and clears ModelChanged before coming back. The
                   ' reload alone must then neither wipe the note nor mark the model changed.
                   App.SelectNode(f, "Sales")
                   MGlobals.MyModel.ModelChanged = False
                   App.SelectNode(f, "Sales", "Bus Matrix")
                   Assert.Equal("By buyer", mg.DimensionUsages.Single().Notes)
                   Assert.False(MGlobals.MyModel.ModelChanged)
               End Sub)
    End Sub

    ''' <summary>
    ''' Types a value into a grid cell as a key press does: the edit starts, the text changes, the
    ''' edit ends.
    ''' </summary>
    Private Shared Sub TypeInto(ByVal grid As DataGridView, ByVal column As Integer, ByVal row As Integer, ByVal text As String)
        grid.CurrentCell = grid(column, row)
        ' Passing True selects the cell's whole text, so the assigned text replaces it as typing
        ' over a selection would.
        grid.BeginEdit(True)
        ' EditingControl only exists while the cell is in edit mode, so this must follow
        ' BeginEdit.
        grid.EditingControl.Text = text
        ' Raising the dirty state gives EndEdit a change to commit and runs any
        ' CurrentCellDirtyStateChanged handlers as typing would.
        grid.NotifyCurrentCellDirty(True)
        grid.EndEdit()
    End Sub

    Private Shared Function ModelWithCustomer() As FModeller
        ' Adds one dimension, Customer, with one attribute, City. Both grids then hold one data
        ' row at index 0 and the new-row line at index 1, the layout the tests below rely on.
        Dim f As FModeller = OpenModel()
        MGlobals.MyModel.Dimensions.Add(New CModel.Dimension With {.ID = Guid.NewGuid, .DimensionName = "Customer"})
        MGlobals.MyModel.Dimensions(0).Attributes.Add(New CModel.Attribute With {.ID = Guid.NewGuid, .Name = "City"})
        Return f
    End Function

    <Fact>
    Public Sub CloseWithTheCurrentCellOnTheNewRowLineKeepsTheProgram()
        UI.Run(Sub()
                   Dim f As FModeller = ModelWithCustomer()
                   App.SelectNode(f, "Sales", "Dimensions")
                   Dim grid As DataGridView = CType(App.ActiveEditor(f), FDimensions).grdDimensions
                   ' With RowCount - 1 the current cell sits on the new-row line. The close is
                   ' expected to go through from there: no model, no children under the explorer's
                   ' root, no open documents.
                   grid.CurrentCell = grid(1, grid.RowCount - 1)
                   UI.Answer(Sub(d) UI.Click(d, "No"))
                   f.CloseMenuItem.PerformClick()
                   Assert.Null(MGlobals.MyModel)
                   Assert.Empty(f.treeExplorer.Nodes(0).Nodes)
                   Assert.Empty(App.Documents(f))
               End Sub)
    End Sub

    <Fact>
    Public Sub MinusWithOnlyTheNewRowLineDoesNothing()
        UI.Run(Sub()
                   Dim f As FModeller = ModelWithCustomer()
                   MGlobals.MyModel.MeasureGroups.Add(New CModel.MeasureGroup With {.ID = Guid.NewGuid, .MeasureGroupName = "Orders"})
                   App.SelectNode(f, "Sales", "Dimensions")
                   Dim dims As FDimensions = CType(App.ActiveEditor(f), FDimensions)
                   ' Each list holds one item, so row 1 is the new-row line in both grids, and
                   ' deleting there is expected to leave both counts at one.
                   dims.grdDimensions.CurrentCell = dims.grdDimensions(1, 1)
                   dims.btnDelete.PerformClick()
                   App.SelectNode(f, "Sales", "Measure Groups")
                   Dim groups As FMeasureGroups = CType(App.ActiveEditor(f), FMeasureGroups)
                   groups.grdMeasureGroups.CurrentCell = groups.grdMeasureGroups(1, 1)
                   groups.btnDelete.PerformClick()
                   Assert.Single(MGlobals.MyModel.Dimensions)
                   Assert.Single(MGlobals.MyModel.MeasureGroups)
               End Sub)
    End Sub

    <Fact>
    Public Sub NameTypedIntoTheNewRowLineReachesModelAndTree()
        UI.Run(Sub()
                   Dim f As FModeller = ModelWithCustomer()
                   Dim folder As TreeNode = App.SelectNode(f, "Sales", "Dimensions")
                   Dim grid As DataGridView = CType(App.ActiveEditor(f), FDimensions).grdDimensions
                   ' Typing on row 1, the new-row line, is expected to add a dimension Supplier
                   ' after Customer; the same is then checked for an attribute Region after City.
                   TypeInto(grid, 1, 1, "Supplier")
                   Assert.Equal({"Customer", "Supplier"}, Children(folder))
                   App.SelectNode(f, "Sales", "Dimensions", "Customer")
                   Dim tab As FDimension = CType(App.ActiveEditor(f), FDimension)
                   TypeInto(tab.grdAttributes, FDimension.COL_NAME, 1, "Region")
                   Assert.Equal({"City", "Region"}, MGlobals.MyModel.Dimensions(0).Attributes.Select(Function(a) a.Name).ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteKeyRemovesTheItemFromGridModelAndExplorer()
        UI.Run(Sub()
                   Dim f As FModeller = ModelWithCustomer()
                   MGlobals.MyModel.Dimensions.Add(New CModel.Dimension With {.ID = Guid.NewGuid, .DimensionName = "Date"})
                   Dim folder As TreeNode = App.SelectNode(f, "Sales", "Dimensions")
                   Dim grid As DataGridView = CType(App.ActiveEditor(f), FDimensions).grdDimensions
                   ' Row 1 is Date, the second dimension. After the Delete key the grid holds 2
                   ' rows: Customer plus the new-row line.
                   grid.CurrentCell = grid(1, 1)
                   Raise.KeyDown(grid, Keys.Delete)
                   Assert.Equal({"Customer"}, Children(folder))
                   Assert.Equal(2, grid.RowCount)
                   App.SelectNode(f, "Sales", "Dimensions", "Customer")
                   Dim tab As FDimension = CType(App.ActiveEditor(f), FDimension)
                   tab.grdAttributes.CurrentCell = tab.grdAttributes(FDimension.COL_NAME, 0)
                   Raise.KeyDown(tab.grdAttributes, Keys.Delete)
                   ' Pending window messages are processed before the model is checked, so any
                   ' work the key press queued has run.
                   Application.DoEvents()
                   Assert.Empty(MGlobals.MyModel.Dimensions.Single().Attributes)
               End Sub)
    End Sub

    <Fact>
    Public Sub RightClickDeleteOnTheCurrentCellRemovesForGood()
        UI.Run(Sub()
                   Dim f As FModeller = ModelWithCustomer()
                   App.SelectNode(f, "Sales", "Dimensions")
                   Dim editor As FDimensions = CType(App.ActiveEditor(f), FDimensions)
                   ' Under Mono the right-click starts editing the current cell.
                   editor.grdDimensions.CurrentCell = editor.grdDimensions(1, 0)
                   editor.grdDimensions.BeginEdit(True)
                   ' The cell is still in edit mode when the delete runs. The later EndEdit must
                   ' not bring the row back into the model.
                   editor.DeleteToolStripMenuItem.PerformClick()
                   editor.grdDimensions.EndEdit()
                   Assert.Empty(MGlobals.MyModel.Dimensions)
               End Sub)
    End Sub

    <Fact>
    Public Sub TickReachesTheModelOnTheClick()
        UI.Run(Sub()
                   Dim f As FModeller = ModelWithCustomer()
                   MGlobals.MyModel.MeasureGroups.Add(New CModel.MeasureGroup With {.ID = Guid.NewGuid, .MeasureGroupName = "Orders"})
                   MGlobals.MyModel.SubjectAreas.Add(New CModel.SubjectArea With {.ID = Guid.NewGuid, .SubjectAreaName = "Retail"})
                   App.SelectNode(f, "Sales", "Bus Matrix")
                   Dim matrix As FMatrix = CType(App.ActiveEditor(f), FMatrix)
                   matrix.grdMatrix.CurrentCell = matrix.grdMatrix(0, 0)
                   ' The click goes to cell (0,0) through the grid's OnCellContentClick, with no
                   ' edit session, and the usage is expected in the model straight away.
                   Raise.Event(matrix.grdMatrix, "OnCellContentClick", New DataGridViewCellEventArgs(0, 0))
                   Assert.Single(MGlobals.MyModel.MeasureGroups(0).DimensionUsages)
                   App.SelectNode(f, "Sales", "Subject Areas")
                   App.SelectNode(f, "Sales", "Subject Areas", "Retail")
                   Dim tab As FSubjectArea = CType(App.ActiveEditor(f), FSubjectArea)
                   tab.grdMeasureGroups.CurrentCell = tab.grdMeasureGroups(0, 0)
                   ' The same click on the tab's first measure group row is expected to add a
                   ' measure group usage to the subject area at once.
                   Raise.Event(tab.grdMeasureGroups, "OnCellContentClick", New DataGridViewCellEventArgs(0, 0))
                   Assert.Single(MGlobals.MyModel.SubjectAreas(0).MeasureGroupUsages)
               End Sub)
    End Sub

    <Fact>
    Public Sub MeasureGroupTypeChosenInItsComboReachesTheModel()
        UI.Run(Sub()
                   Dim f As FModeller = OpenModel()
                   MGlobals.MyModel.MeasureGroups.Add(New CModel.MeasureGroup With {.ID = Guid.NewGuid, .MeasureGroupName = "Orders"})
                   App.SelectNode(f, "Sales", "Measure Groups")
                   Dim grid As DataGridView = CType(App.ActiveEditor(f), FMeasureGroups).grdMeasureGroups
                   grid.CurrentCell = grid(2, 0)
                   grid.BeginEdit(True)
                   ' The type column edits through a ComboBox; choosing Aggregate and ending the
                   ' edit must reach the model even though no dirty state is raised here.
                   CType(grid.EditingControl, ComboBox).SelectedItem = "Aggregate"
                   grid.EndEdit()
                   Assert.Equal("Aggregate", MGlobals.MyModel.MeasureGroups(0).MeasureGroupType)
               End Sub)
    End Sub

    <Fact>
    Public Sub EditCopyAndPasteWorkOnTheFocusedNotesAndList()
        UI.Run(Sub()
                   Dim f As FModeller = ModelWithCustomer()
                   MGlobals.MyModel.Dimensions.Add(New CModel.Dimension With {.ID = Guid.NewGuid, .DimensionName = "Product"})
                   App.SelectNode(f, "Sales")
                   Dim notes As RichTextBox = CType(App.ActiveEditor(f), FModel).txtNotes
                   notes.Text = "Sales model"
                   notes.Focus()
                   ' Select(0, 5) picks "Sales". Pasting at the end gives "Sales model" + "Sales"
                   ' = "Sales modelSales".
                   notes.Select(0, 5)
                   f.CopyToolStripMenuItem.PerformClick()
                   notes.Select(notes.TextLength, 0)
                   f.PasteToolStripMenuItem.PerformClick()
                   Assert.Equal("Sales modelSales", notes.Text)
                   App.SelectNode(f, "Sales", "Dimensions")
                   Dim grid As DataGridView = CType(App.ActiveEditor(f), FDimensions).grdDimensions
                   grid.Focus()
                   ' With both data rows selected, a copy is expected to put both dimension names
                   ' on the clipboard.
                   grid.Rows(0).Selected = True
                   grid.Rows(1).Selected = True
                   f.CopyToolStripMenuItem.PerformClick()
                   Assert.Contains("Customer", Clipboard.GetText())
                   Assert.Contains("Product", Clipboard.GetText())
               End Sub)
    End Sub
End Class
