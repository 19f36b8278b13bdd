''' <summary>
''' Keeps a grid of dimensions and the model's dimension list in step, one grid row per dimension
''' linked by the GUID in the ID column, with the grid's last row serving as the new-row line.
''' Edits, inserts and drops feed UpdateDimensionModel, which rebuilds the whole list from the grid
''' and keeps the attributes, columns and notes of rows whose ID it already knows. Deletes work the
''' other way, removing model entries by the ID found in each selected row. The bdimensionGridReady
''' flag must be False while code writes cells, so that those writes do not set off a rebuild. After
''' each change the explorer tree is refreshed through FModeller.
''' </summary>
Public Class FDimensions

    ''' <summary>
    ''' Fixed grid column positions; the ID cell holds the GUID that ties a row to its model entry.
    ''' </summary>
    Private Const COL_ID As Integer = 0
    Private Const COL_NAME As Integer = 1
    Private Const COL_DESC As Integer = 2

    ''' <summary>
    ''' Row index taken from a right-click, a drop or the Delete button; the drop handler inserts
    ''' its new row here.
    ''' </summary>
    Private RowSelected As Integer
    ''' <summary>
    ''' Gate for CellValueChanged: while False, cell writes do not rebuild the model.
    ''' </summary>
    Private bdimensionGridReady As Boolean = False

    Public Sub LoadFromModel()

        bdimensionGridReady = False

        ' One row per dimension plus one for the new-row line, e.g. 3 dimensions give 4 rows;
        ' loops elsewhere skip index RowCount - 1.
        grdDimensions.RowCount = MyModel.Dimensions.Count + 1

        For rowIndex As Integer = 0 To MyModel.Dimensions.Count - 1
            grdDimensions(COL_ID, rowIndex).Value = MyModel.Dimensions(rowIndex).ID
            grdDimensions(COL_NAME, rowIndex).Value = MyModel.Dimensions(rowIndex).DimensionName
            grdDimensions(COL_DESC, rowIndex).Value = MyModel.Dimensions(rowIndex).Description
            grdDimensions(COL_ID, rowIndex).Style.BackColor = System.Drawing.SystemColors.Control

        Next

        ' The GUID column is shown only when the ShowGUIDS setting is on.
        If My.Settings.ShowGUIDS = True Then
            grdDimensions.Columns(COL_ID).Visible = True
        Else
            grdDimensions.Columns(COL_ID).Visible = False
        End If

        ' .NET makes the first row current when the grid fills; Mono waits for a click.
        grdDimensions.CurrentCell = grdDimensions(COL_NAME, 0)
        bdimensionGridReady = True

    End Sub

    ''' <summary>
    ''' For each selected row except the new-row line, reads its ID, removes the first model entry
    ''' with that ID and then the grid row. It works from SelectedRows, not RowSelected.
    ''' </summary>
    Public Sub DeleteDimension()

        Dim id As Guid
        Dim index As Integer

        MyModel.ModelChanged = True
        ' Under Mono a right-click starts editing the current cell; that edit ends here, so that
        ' ending it later does not put a deleted row back into the model.
        grdDimensions.EndEdit()

        For Each r As DataGridViewRow In grdDimensions.SelectedRows

            If r.Index <> grdDimensions.RowCount - 1 Then
                id = grdDimensions(COL_ID, r.Index).Value
                For index = 0 To MyModel.Dimensions.Count - 1
                    If MyModel.Dimensions(index).ID = id Then
                        ' Exit For means at most one entry is removed per grid row.
                        MyModel.Dimensions.RemoveAt(index)
                        Exit For
                    End If
                Next
                grdDimensions.Rows.Remove(r)
            End If

        Next

        ' Both the dimension nodes and the usages are refreshed, since a deleted dimension may be
        ' in use elsewhere.
        FModeller.UpdateDimensionNodes()
        FModeller.UpdateDimensionUsages()

    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        DeleteDimension()
    End Sub

    ''' <summary>
    ''' Marks the edited cell red while its row still has no ID, i.e. no model entry yet, and black
    ''' otherwise.
    ''' </summary>
    Private Sub grdDimensions_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDimensions.CellEndEdit
        If grdDimensions(COL_ID, e.RowIndex).Value Is Nothing Then
            grdDimensions(e.ColumnIndex, e.RowIndex).Style.ForeColor = System.Drawing.Color.Red
        Else
            grdDimensions(e.ColumnIndex, e.RowIndex).Style.ForeColor = System.Drawing.Color.Black
        End If
    End Sub

    Private Sub grdDimensions_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDimensions.CellValueChanged
        ' Skipped during programmatic fills; otherwise each committed edit rebuilds the full list
        ' and the tree nodes.
        If bdimensionGridReady = True Then
            UpdateDimensionModel()
            FModeller.UpdateDimensionNodes()
        End If
    End Sub

    ''' <summary>
    ''' Mono raises CellValueChanged for a name typed into the new-row line before it adds the row,
    ''' so the rebuild runs again once the row is added, when the row above the new-row line has no
    ''' ID yet. Mono also raises UserAddedRow when the current cell only moves onto the new-row line.
    ''' </summary>
    Private Sub grdDimensions_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles grdDimensions.UserAddedRow
        ' Row 0 has no row above it, so the check starts at index 1; the handler ignores its
        ' arguments, so Nothing is passed.
        If e.Row.Index > 0 AndAlso grdDimensions(COL_ID, e.Row.Index - 1).Value Is Nothing Then grdDimensions_CellValueChanged(sender, Nothing)
    End Sub

    Private Sub grdDimensions_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdDimensions.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' sender is the grid, reached late-bound through Object.
            Dim hti As DataGridView.HitTestInfo = sender.HitTest(e.X, e.Y)
            Select Case hti.Type
                Case DataGridViewHitTestType.Cell
                    ' Hits on headers or empty space leave RowSelected unchanged.
                    RowSelected = hti.RowIndex
            End Select
        End If
    End Sub

    Private Sub InsertToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertToolStripMenuItem.Click
        InsertRow()
    End Sub

    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdDimensions.KeyDown
        If e.KeyCode = Keys.Insert Then
            InsertRow()
        ElseIf e.KeyCode = Keys.Delete Then
            ' Mono's Delete key drops the selected rows without UserDeletingRow, so the model
            ' entries are removed here, before it does.
            grdDimensions_UserDeletingRow(sender, Nothing)
        End If
    End Sub

    Public Sub InsertRow()
        MyModel.ModelChanged = True
        ' The blank row goes above the current row, the row a click selects. Mono leaves the
        ' new-row line out of SelectedRows, so an empty grid has no selected row to go by.
        Dim Index As Integer = grdDimensions.CurrentRow.Index
        ' Inserts one blank row at the current index and pushes the current row down, e.g. current
        ' row 2 gives a blank row 2 and moves the old row to 3.
        grdDimensions.Rows.Insert(Index, 1)
        ' The rebuild names the blank row "[New]", gives it a fresh GUID and adds it to the model
        ' in grid order.
        UpdateDimensionModel()
        FModeller.UpdateDimensionNodes()
        grdDimensions.ClearSelection()
        ' The new row is selected and its name cell made current, ready for typing.
        grdDimensions.Rows(Index).Selected = True
        grdDimensions.CurrentCell = grdDimensions(COL_NAME, Index)
    End Sub

    ''' <summary>
    ''' Rebuilds the whole dimension list in grid order. The flag is cleared during the rebuild so
    ''' that its own writes of "[New]" and new IDs do not re-enter through CellValueChanged.
    ''' </summary>
    Public Sub UpdateDimensionModel()

        Dim rowIndex As Integer
        Dim idLoop As Integer

        If bdimensionGridReady = True Then

            bdimensionGridReady = False

            ' Taken before the Clear below so the loop can look up each existing row's attributes,
            ' columns and notes by ID.
            Dim oldDimensions As List(Of CModel.Dimension) = CloneObject(MyModel.Dimensions)

            MyModel.Dimensions.Clear()
            MyModel.ModelChanged = True

            Dim dim1 As CModel.Dimension

            ' Stops before the new-row line: with 3 data rows RowCount is 4, so rows 0 to 2 are
            ' read.
            For rowIndex = 0 To grdDimensions.RowCount - 2

                'If reqd, then give dimension a name. Otherwise it causes problems

                If grdDimensions(COL_NAME, rowIndex).Value Is Nothing Then
                    ' Ensures a name is never Nothing when it is copied into the model.
                    grdDimensions(COL_NAME, rowIndex).Value = "[New]"
                End If

                dim1 = New CModel.Dimension
                dim1.DimensionName = grdDimensions(COL_NAME, rowIndex).Value
                dim1.Description = grdDimensions(COL_DESC, rowIndex).Value

                ' A row with no ID is new: its GUID is written back into the grid so the next
                ' rebuild treats it as existing, and it gets audit columns with argument 0.
                If grdDimensions(COL_ID, rowIndex).Value Is Nothing Then

                    dim1.ID = Guid.NewGuid
                    grdDimensions(COL_ID, rowIndex).Value = dim1.ID
                    MyModel.AddNewDimAuditColumns(dim1, 0)

                Else

                    dim1.ID = grdDimensions(COL_ID, rowIndex).Value

                    ' A result of -1 is treated as not found; such a row keeps only its name,
                    ' description and ID.
                    idLoop = FindDimensionIndexFromID(oldDimensions, dim1.ID.ToString)
                    If idLoop <> -1 Then
                        dim1.Attributes = CloneObject(oldDimensions(idLoop).Attributes)
                        dim1.Columns = CloneObject(oldDimensions(idLoop).Columns)
                        dim1.Notes = oldDimensions(idLoop).Notes
                    End If

                End If

                MyModel.Dimensions.Add(dim1)

            Next

            ' Set again only after every row has been written, so the cell writes above are
            ' ignored by CellValueChanged.
            bdimensionGridReady = True

        End If

    End Sub

    Private Sub grdDimensions_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles grdDimensions.UserDeletedRow
        FModeller.UpdateDimensionNodes()
    End Sub

    ''' <summary>
    ''' Removes the model entries for all selected rows except the new-row line. If it runs again
    ''' for the same selection, the IDs already removed find no match, so nothing more is removed.
    ''' It is also called from KeyDown with e set to Nothing, which it never reads.
    ''' </summary>
    Private Sub grdDimensions_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles grdDimensions.UserDeletingRow

        Dim id As Guid
        Dim index As Integer
        Dim selectedIndexNo As Integer

        MyModel.ModelChanged = True

        For selectedIndexNo = 0 To (grdDimensions.SelectedRows.Count - 1)
            If grdDimensions.SelectedRows(selectedIndexNo).Index <> grdDimensions.RowCount - 1 Then
                id = grdDimensions(COL_ID, grdDimensions.SelectedRows(selectedIndexNo).Index).Value
                For index = 0 To MyModel.Dimensions.Count - 1
                    If MyModel.Dimensions(index).ID = id Then
                        MyModel.Dimensions.RemoveAt(index)
                        Exit For
                    End If
                Next
            End If
        Next

        ' The grid rows themselves are removed by the grid; UserDeletedRow refreshes the nodes
        ' once more afterwards.
        FModeller.UpdateDimensionNodes()
        FModeller.UpdateDimensionUsages()

    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        InsertRow()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' The current row, which Mono gives for the new-row line too, unlike SelectedRows.
        RowSelected = grdDimensions.CurrentRow.Index
        DeleteDimension()
    End Sub


    Private Sub grdDimensions_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grdDimensions.DragEnter

        ' Only tree nodes are accepted, as a copy.
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Private Sub grdDimensions_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grdDimensions.DragDrop

        Dim ptClientPoint As System.Drawing.Point
        Dim hti As DataGridView.HitTestInfo
        Dim pt As New System.Drawing.Point(e.X, e.Y)

        Dim newNode As TreeNode
        Dim colNo As Integer
        Dim dim1 As CModel.Dimension
        Dim Attr1 As CModel.Attribute
        Dim col1 As CModel.Column

        ' Drag coordinates are in screen space; HitTest needs client coordinates.
        ptClientPoint = grdDimensions.PointToClient(pt)
        hti = grdDimensions.HitTest(ptClientPoint.X, ptClientPoint.Y)

        'get target row, based on mouse location

        Select Case hti.Type
            Case DataGridViewHitTestType.Cell
                ' A drop outside a cell leaves the previous RowSelected as the target.
                RowSelected = hti.RowIndex
        End Select

        'check only if treenode
        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            Exit Sub
        End If

        'get dragged node
        newNode = e.Data.GetData("System.Windows.Forms.TreeNode")

        ' Only table and view nodes create a dimension; other tags fall through and nothing
        ' happens.
        Select Case newNode.Tag

            Case NodeType.DatabaseTable, NodeType.DatabaseView

                'bail out if no attributes.
                If newNode.Nodes.Count = 0 Then
                    MsgBox("No attributes are in your selection. Make sure you have loaded the table or view first to retrieve them before dragging.", MsgBoxStyle.Information, "No attribute data.")
                    Exit Sub
                End If

                ' Without this, the name write below would start a rebuild while the ID cell is
                ' empty, giving the row its own model entry, and the Add further down would then
                ' duplicate it.
                bdimensionGridReady = False
                ' DragOver allows a drop only on the new-row line, so with 3 dimensions the row
                ' goes in at index 3 and the new-row line moves to 4.
                grdDimensions.Rows.Insert(RowSelected, 1)

                grdDimensions(COL_NAME, RowSelected).Value = newNode.Text
                grdDimensions(COL_DESC, RowSelected).Value = newNode.ToolTipText
                MyModel.ModelChanged = True
                dim1 = New CModel.Dimension
                dim1.DimensionName = grdDimensions(COL_NAME, RowSelected).Value
                dim1.Description = grdDimensions(COL_DESC, RowSelected).Value
                dim1.ID = Guid.NewGuid
                grdDimensions(COL_ID, RowSelected).Value = dim1.ID

                bdimensionGridReady = True
                ' Audit columns are added with 1 before the child-node loop and with 2 after it;
                ' hand-typed rows use 0.
                MyModel.AddNewDimAuditColumns(dim1, 1)

                ' Each child node gives one attribute and one column, linked through Attribute_ID
                ' and Attribute_Name; the node's Text, ToolTipText and Name supply the name,
                ' description and LogicalSource.
                For colNo = 0 To newNode.Nodes.Count - 1
                    'Add new attribute to the dimension with the node details
                    Attr1 = New CModel.Attribute
                    Attr1.ColumnID = Guid.NewGuid
                    Attr1.Name = newNode.Nodes(colNo).Text
                    Attr1.Description = newNode.Nodes(colNo).ToolTipText
                    Attr1.LogicalSource = newNode.Nodes(colNo).Name
                    dim1.Attributes.Add(Attr1)

                    'Add the column of the node
                    col1 = New CModel.Column
                    col1.ID = Guid.NewGuid
                    col1.ColumnName = newNode.Nodes(colNo).Text
                    col1.Attribute_ID = Attr1.ColumnID
                    col1.Attribute_Name = Attr1.Name
                    col1.DataType = "mid(hmm,hmm)"
                    dim1.Columns.Add(col1)

                Next

                MyModel.AddNewDimAuditColumns(dim1, 2)

                'Add dimension to the collection of dimensions
                MyModel.Dimensions.Add(dim1)

                FModeller.UpdateDimensionNodes()

        End Select

    End Sub

    ''' <summary>
    ''' Allows copy only over a cell in the last row, the new-row line, and refuses everything else.
    ''' </summary>
    Private Sub grdDimensions_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grdDimensions.DragOver

        Dim hti As DataGridView.HitTestInfo
        Dim ptClientPoint As System.Drawing.Point
        Dim pt As New System.Drawing.Point(e.X, e.Y)

        ptClientPoint = grdDimensions.PointToClient(pt)
        hti = grdDimensions.HitTest(ptClientPoint.X, ptClientPoint.Y)

        Select Case hti.Type
            Case DataGridViewHitTestType.Cell
                'Can only drop into last row
                If hti.RowIndex = (grdDimensions.RowCount - 1) Then
                    e.Effect = DragDropEffects.Copy
                Else
                    e.Effect = DragDropEffects.None
                End If
            Case Else
                e.Effect = DragDropEffects.None
        End Select

    End Sub

    ''' <summary>
    ''' Double-clicking a row selects the first child of the explorer's selected node whose text
    ''' equals the row's name; header rows (index -1) are ignored.
    ''' </summary>
    Private Sub grdDimensions_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdDimensions.CellMouseDoubleClick
        If e.RowIndex < 0 Then Exit Sub

        'go back to Explorer.
        For node As Integer = 0 To FModeller.treeExplorer.SelectedNode.Nodes.Count - 1
            If FModeller.treeExplorer.SelectedNode.Nodes(node).Text = grdDimensions(COL_NAME, e.RowIndex).Value Then
                FModeller.treeExplorer.SelectedNode = FModeller.treeExplorer.SelectedNode.Nodes(node)
                Exit For
            End If
        Next

    End Sub

End Class
