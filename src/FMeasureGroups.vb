''' <summary>
''' Shows the model's measure groups in an editable grid and keeps MyModel.MeasureGroups and the
''' explorer tree in step with it. LoadFromModel fills the grid from the model. After that, cell
''' edits, inserts, deletes and drops of table or view nodes each change the model and then call
''' FModeller.UpdateMeasureGroupNodes. Most edits go through UpdateMeasureGroupModel, which rebuilds
''' the whole list from the grid rows and matches rows to earlier groups by the Guid in the ID
''' column. The shared bMeasureGroupGridReady flag is cleared while code writes cells, so that
''' CellValueChanged does not start a nested rebuild, and row loops skip the last row as the new-row
''' line.
''' </summary>
Public Class FMeasureGroups
#Region " Windows Form Designer generated code "
    'Constants
    Private Const COL_ID = 0
    ''' <summary>
    ''' Grid column indexes; the ID column holds each group's Guid and is the only link between a
    ''' grid row and its model entry.
    ''' </summary>
    Private Const COL_NAME = 1
    Private Const COL_TYPE = 2
    Private Const COL_DESC = 3
    Private Const COL_DIMS = 4

    ''' <summary>
    ''' Row index taken from a right-click, from the delete button or from a drop point;
    ''' grd_DragDrop uses it as the row to insert at, and a click outside any cell leaves the
    ''' previous value.
    ''' </summary>
    Private RowSelected As Integer
    ''' <summary>
    ''' While False, CellValueChanged does not rebuild the model; code that writes cells clears it
    ''' first and sets it again afterwards.
    ''' </summary>
    Private bMeasureGroupGridReady As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        ' Mono's combo box cell blanks its value the first time a grid edits one, so that first
        ' edit is made here, on a row that LoadFromModel fills or drops.
        grdMeasureGroups.RowCount = 2
        ' RowCount of 2 gives a real row 0 plus the new-row line, and the flag is still False
        ' here, so this throwaway edit never reaches the model.
        grdMeasureGroups.CurrentCell = grdMeasureGroups.Item(COL_TYPE, 0)
        grdMeasureGroups.BeginEdit(False)
        grdMeasureGroups.CancelEdit()

    End Sub
#End Region

    ''' <summary>
    ''' Rewrites every grid row from the model; the Dimensions column is only shown here and is
    ''' never read back into the model.
    ''' </summary>
    Public Sub LoadFromModel()
        bMeasureGroupGridReady = False
        ' One row per group plus the trailing new-row line, so an empty model still leaves row 0
        ' for the CurrentCell set below.
        grdMeasureGroups.RowCount = MyModel.MeasureGroups.Count + 1
        For i As Integer = 0 To MyModel.MeasureGroups.Count - 1
            grdMeasureGroups.Item(COL_ID, i).Value = MyModel.MeasureGroups(i).ID
            grdMeasureGroups.Item(COL_NAME, i).Value = MyModel.MeasureGroups(i).MeasureGroupName
            grdMeasureGroups.Item(COL_DESC, i).Value = MyModel.MeasureGroups(i).Description
            ' A group with no type is given "Standard" in the model itself, not only in the grid.
            If MyModel.MeasureGroups(i).MeasureGroupType Is Nothing Then MyModel.MeasureGroups(i).MeasureGroupType = "Standard"
            grdMeasureGroups.Item(COL_TYPE, i).Value = MyModel.MeasureGroups(i).MeasureGroupType
            Dim sDimList As String = ""
            For j As Integer = 0 To MyModel.MeasureGroups(i).DimensionUsages.Count - 1
                ' For usages Date and Product this builds ", Date, Product", and the next line
                ' strips the leading separator to give "Date, Product"; with no usages the string
                ' stays empty.
                sDimList = sDimList & ", " & MyModel.MeasureGroups(i).DimensionUsages(j).DimensionName
            Next
            If Mid(sDimList, 1, 2) = ", " Then sDimList = Mid(sDimList, 3)
            grdMeasureGroups.Item(COL_DIMS, i).Value = sDimList
        Next
        If My.Settings.ShowGUIDS = True Then
            grdMeasureGroups.Columns(COL_ID).Visible = True
        Else
            grdMeasureGroups.Columns(COL_ID).Visible = False
        End If
        ' .NET makes the first row current when the grid fills; Mono waits for a click.
        grdMeasureGroups.CurrentCell = grdMeasureGroups.Item(COL_NAME, 0)
        ' The flag is set only after all cells are written, so filling the grid never triggers
        ' UpdateMeasureGroupModel.
        bMeasureGroupGridReady = True
    End Sub


    ''' <summary>
    ''' Removes each selected row except the new-row line, first from the model by matching its Guid
    ''' and then from the grid, and then flags the model as changed and refreshes the tree.
    ''' </summary>
    Private Sub DeleteMeasureGroup()
        Dim guidKeyValue As Guid
        Dim modelRow As Integer
        ' Under Mono a right-click starts editing the current cell; that edit ends here, so that
        ' ending it later does not put a deleted row back into the model.
        grdMeasureGroups.EndEdit()
        For Each Row As DataGridViewRow In grdMeasureGroups.SelectedRows
            If Row.Index <> grdMeasureGroups.RowCount - 1 Then
                guidKeyValue = CType(grdMeasureGroups.Item(COL_ID, Row.Index).Value, Guid)
                For modelRow = 0 To MyModel.MeasureGroups.Count - 1
                    If MyModel.MeasureGroups(modelRow).ID = guidKeyValue Then
                        MyModel.MeasureGroups.RemoveAt(modelRow)
                        Exit For
                    End If
                Next
                grdMeasureGroups.Rows.Remove(Row)
            End If
        Next
        MyModel.ModelChanged = True
        FModeller.UpdateMeasureGroupNodes()
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        DeleteMeasureGroup()
    End Sub
    ''' <summary>
    ''' Shows an edited cell in red while its row has no ID yet, that is, before a rebuild has given
    ''' the row a model entry, and in black once it has one.
    ''' </summary>
    Private Sub grdMeasureGroups_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdMeasureGroups.CellEndEdit
        If grdMeasureGroups.Item(COL_ID, e.RowIndex).Value Is Nothing Then
            grdMeasureGroups.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = System.Drawing.Color.Red
        Else
            grdMeasureGroups.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = System.Drawing.Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Any cell change after loading rebuilds the whole model list from the grid; the event
    ''' arguments are not read, which lets UserAddedRow call this with Nothing.
    ''' </summary>
    Private Sub grdMeasureGroups_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdMeasureGroups.CellValueChanged
        If bMeasureGroupGridReady = True Then
            UpdateMeasureGroupModel()
            FModeller.UpdateMeasureGroupNodes()
        End If
    End Sub

    ''' <summary>
    ''' Mono raises CellValueChanged for a name typed into the new-row line before it adds the row,
    ''' so the rebuild runs again once the row is added, when the row above the new-row line has no
    ''' ID yet. Mono also raises UserAddedRow when the current cell only moves onto the new-row line.
    ''' </summary>
    Private Sub grdMeasureGroups_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles grdMeasureGroups.UserAddedRow
        ' The Index > 0 test keeps the look-up of the row above inside the grid.
        If e.Row.Index > 0 AndAlso grdMeasureGroups.Item(COL_ID, e.Row.Index - 1).Value Is Nothing Then grdMeasureGroups_CellValueChanged(sender, Nothing)
    End Sub

    Private Sub grdMeasureGroups_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdMeasureGroups.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Records the row under a right-click so the context menu acts on that row.
            Dim hti As DataGridView.HitTestInfo = sender.HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell Then
                RowSelected = hti.RowIndex
            End If
        End If
    End Sub

    Private Sub InsertToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertToolStripMenuItem.Click
        InsertRow()
    End Sub
    Private Sub grd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdMeasureGroups.KeyDown
        If e.KeyCode = Keys.Insert Then
            InsertRow()
        ElseIf e.KeyCode = Keys.Delete Then
            ' Mono's Delete key drops the selected rows without UserDeletingRow, so the model
            ' entries are removed here, before it does.
            grd_UserDeletingRow(sender, Nothing)
        End If
    End Sub
    Public Sub InsertRow()
        ' The new row goes above the current row, the row a click selects. Mono leaves the
        ' new-row line out of SelectedRows, so an empty grid has no selected row to go by.
        Dim nRow As Integer = grdMeasureGroups.CurrentRow.Index()
        ' Inserting at the current index pushes the current row down; with three groups and row 2
        ' current, the blank row becomes row 2 and the old row 2 moves to row 3.
        grdMeasureGroups.Rows.Insert(nRow, 1)
        grdMeasureGroups.Item(COL_TYPE, nRow).Value = "Standard"
        ' The rebuild gives the blank row the name "[New]" and a fresh Guid, so the tree shows it
        ' at once.
        UpdateMeasureGroupModel()
        FModeller.UpdateMeasureGroupNodes()
        grdMeasureGroups.ClearSelection()
        grdMeasureGroups.Rows(nRow).Selected = True
        ' Selects the new row and puts the cursor in its name cell for typing.
        grdMeasureGroups.CurrentCell = grdMeasureGroups.Item(COL_NAME, nRow)

    End Sub
    ''' <summary>
    ''' Replaces MyModel.MeasureGroups with one group per grid row, in grid order. Name, description
    ''' and type come from the cells, while facts, dimension usages, location and notes come from
    ''' the earlier group with the same Guid.
    ''' </summary>
    Public Sub UpdateMeasureGroupModel()
        MyModel.ModelChanged = True
        bMeasureGroupGridReady = False
        ' This copy, taken before Clear, is the only source of each group's facts, usages,
        ' location and notes during the rebuild.
        Dim oldMeasureGroups As List(Of CModel.MeasureGroup) = CType(CloneObject(MyModel.MeasureGroups), List(Of CModel.MeasureGroup))

        MyModel.MeasureGroups.Clear()
        Dim oMeasureGroup As CModel.MeasureGroup
        Dim found As Integer
        Dim i As Integer
        ' NOTE: Last row in grid is next insert row, so skip it
        For i = 0 To grdMeasureGroups.RowCount - 2
            If grdMeasureGroups.Item(COL_NAME, i).Value Is Nothing Then
                ' Written while the flag is False, so filling in the placeholder name does not
                ' re-enter this method.
                grdMeasureGroups.Item(COL_NAME, i).Value = "[New]"
            End If
            oMeasureGroup = New CModel.MeasureGroup
            oMeasureGroup.MeasureGroupName = CType(grdMeasureGroups.Item(COL_NAME, i).Value, String)
            oMeasureGroup.Description = CType(grdMeasureGroups.Item(COL_DESC, i).Value, String)
            oMeasureGroup.MeasureGroupType = CType(grdMeasureGroups.Item(COL_TYPE, i).Value, String)
            If grdMeasureGroups.Item(COL_ID, i).Value Is Nothing Then
                ' A row without an ID is new: its Guid is written back to the grid so later
                ' rebuilds and deletes can match it.
                oMeasureGroup.ID = System.Guid.NewGuid
                grdMeasureGroups.Item(COL_ID, i).Value = oMeasureGroup.ID
                oMeasureGroup.Notes = ""
            Else
                oMeasureGroup.ID = CType(grdMeasureGroups.Item(COL_ID, i).Value, Guid)
                found = FindMeasureGroupIndexFromID(oldMeasureGroups, oMeasureGroup.ID)
                ' A row whose ID is not found in the copy keeps only the name, description and
                ' type read from the grid.
                If found <> -1 Then
                    oMeasureGroup.Facts = CType(CloneObject(oldMeasureGroups(found).Facts), List(Of CModel.Fact))
                    oMeasureGroup.DimensionUsages = CType(CloneObject(oldMeasureGroups(found).DimensionUsages), List(Of CModel.DimensionUsage))
                    oMeasureGroup.MeasureGroupLocation = CType(CloneObject(oldMeasureGroups(found).MeasureGroupLocation), CModel.DiagramLocation)
                    oMeasureGroup.Notes = oldMeasureGroups(found).Notes
                End If
            End If
            MyModel.MeasureGroups.Add(oMeasureGroup)
        Next
        bMeasureGroupGridReady = True
    End Sub

    ''' <summary>
    ''' Runs after the grid has removed the row; the model entries were already removed in
    ''' grd_UserDeletingRow.
    ''' </summary>
    Private Sub grd_UserDeletedRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles grdMeasureGroups.UserDeletedRow
        FModeller.UpdateMeasureGroupNodes()
    End Sub

    ''' <summary>
    ''' Removes the model entries for the selected rows, except the new-row line, by matching Guids;
    ''' the grid removes the rows itself. The event arguments are not read, so the Delete key path
    ''' can call it with Nothing.
    ''' </summary>
    Private Sub grd_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles grdMeasureGroups.UserDeletingRow
        MyModel.ModelChanged = True
        Dim modelRow As Integer
        Dim grdRow As Integer
        Dim guidKeyValue As Guid
        For grdRow = 0 To grdMeasureGroups.SelectedRows.Count - 1
            If grdMeasureGroups.SelectedRows(grdRow).Index() <> grdMeasureGroups.RowCount - 1 Then
                guidKeyValue = CType(grdMeasureGroups.Item(COL_ID, grdMeasureGroups.SelectedRows(grdRow).Index).Value, Guid)
                For modelRow = 0 To MyModel.MeasureGroups.Count - 1
                    If MyModel.MeasureGroups(modelRow).ID = guidKeyValue Then
                        MyModel.MeasureGroups.RemoveAt(modelRow)
                        Exit For
                    End If
                Next
            End If
        Next
        FModeller.UpdateMeasureGroupNodes()
    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        InsertRow()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' The current row, which Mono gives for the new-row line too, unlike SelectedRows.
        RowSelected = grdMeasureGroups.CurrentRow.Index
        DeleteMeasureGroup()
    End Sub
    Private Sub grdMeasureGroups_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grdMeasureGroups.DragEnter
        ' Only dragged tree nodes are accepted, as a copy.
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub grd_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grdMeasureGroups.DragDrop
        Dim treeNodeSource As TreeNode
        Dim hti As DataGridView.HitTestInfo
        ' Drop coordinates are screen-based and must be converted to grid coordinates before the
        ' hit test.
        Dim pt As Point = grdMeasureGroups.PointToClient(New Point(e.X, e.Y))
        hti = grdMeasureGroups.HitTest(pt.X, pt.Y)
        If hti.Type = DataGridViewHitTestType.Cell Then
            RowSelected = hti.RowIndex
        End If

        ' Rechecked here because a drop can arrive even when DragEnter has refused it.
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) = False Then
            Exit Sub
        End If
        treeNodeSource = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
        ' Only table and view nodes create a group; any other dropped node is ignored.
        Select Case treeNodeSource.Tag
            Case NodeType.DatabaseTable, NodeType.DatabaseView
                ' A table or view with no child nodes has no attributes to turn into facts, so the
                ' drop is refused with a message.
                If treeNodeSource.Nodes.Count = 0 Then
                    MsgBox("No attributes are in your selection. Make sure you have loaded the table or view first to retrieve them before dragging.", MsgBoxStyle.Information, "No attribute data.")
                    Exit Sub
                End If
                MyModel.ModelChanged = True
                ' Cleared so that the cell writes below do not trigger a rebuild, which would
                ' create a second group for the same row.
                bMeasureGroupGridReady = False
                ' grd_DragOver allows a drop only on the new-row line; with three groups the drop
                ' lands on row 3, the new row is inserted there, and the group added at the end of
                ' the model list sits at the same position.
                grdMeasureGroups.Rows.Insert(RowSelected, 1)
                grdMeasureGroups.Item(COL_NAME, RowSelected).Value = treeNodeSource.Text
                grdMeasureGroups.Item(COL_DESC, RowSelected).Value = treeNodeSource.ToolTipText
                ' The default type, as Insert gives it.
                grdMeasureGroups.Item(COL_TYPE, RowSelected).Value = "Standard"
                Dim oMeasureGroup As New CModel.MeasureGroup
                oMeasureGroup.MeasureGroupType = "Standard"
                oMeasureGroup.MeasureGroupName = CType(grdMeasureGroups.Item(COL_NAME, RowSelected).Value, String)
                oMeasureGroup.Description = CType(grdMeasureGroups.Item(COL_DESC, RowSelected).Value, String)
                oMeasureGroup.ID = System.Guid.NewGuid
                grdMeasureGroups.Item(COL_ID, RowSelected).Value = oMeasureGroup.ID
                bMeasureGroupGridReady = True
                ' Each child node becomes one fact: its text gives the name, its tooltip the
                ' description and its node name the logical source.
                For i As Integer = 0 To treeNodeSource.Nodes.Count - 1
                    Dim oFact As New CModel.Fact
                    oFact.ID = System.Guid.NewGuid
                    oFact.Name = treeNodeSource.Nodes(i).Text
                    oFact.Description = treeNodeSource.Nodes(i).ToolTipText
                    oFact.LogicalSource = treeNodeSource.Nodes(i).Name
                    oMeasureGroup.Facts.Add(oFact)
                Next
                ' The group is passed to MyModel.AddNewFactAuditColumns before it joins the model
                ' list.
                MyModel.AddNewFactAuditColumns(oMeasureGroup)
                MyModel.MeasureGroups.Add(oMeasureGroup)
                FModeller.UpdateMeasureGroupNodes()
        End Select
    End Sub

    Private Sub grd_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grdMeasureGroups.DragOver
        Dim hti As DataGridView.HitTestInfo
        Dim pt As Point = grdMeasureGroups.PointToClient(New Point(e.X, e.Y))
        hti = grdMeasureGroups.HitTest(pt.X, pt.Y)
        If hti.Type = DataGridViewHitTestType.Cell Then
            ' A copy is allowed only over the new-row line; anywhere else, including headers and
            ' empty space, the drop is refused.
            If hti.RowIndex = grdMeasureGroups.RowCount - 1 Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub grdMeasureGroups_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdMeasureGroups.CellMouseDoubleClick
        ' Header clicks have a row index of -1 and have no name to look up.
        If e.RowIndex < 0 Then Exit Sub
        ' Selects the first child of the explorer's selected node whose text matches the row's
        ' name; when none matches, the selection stays unchanged.
        For i As Integer = 0 To FModeller.treeExplorer.SelectedNode.Nodes.Count - 1
            If FModeller.treeExplorer.SelectedNode.Nodes(i).Text = grdMeasureGroups.Item(COL_NAME, e.RowIndex).Value Then
                FModeller.treeExplorer.SelectedNode = FModeller.treeExplorer.SelectedNode.Nodes(i)
                Exit For
            End If
        Next
    End Sub
End Class
