Public Class FSubjectAreas
    Dim RowSelected As Integer
    Dim bGridReady As Boolean = False
    ''' <summary>
    ''' These indexes must follow the column order set in the designer.
    ''' </summary>
    Public Const COL_ID As Integer = 0
    Public Const COL_SUBJECT_AREA As Integer = 1
    Public Const COL_ANALYSIS_AREAS As Integer = 2
    Public Const COL_MEASUREGROUPS As Integer = 3
    Public Const COL_NOTES As Integer = 4

    Public Sub LoadFromModel()
        Dim i As Integer
        Dim j As Integer
        Dim s As String
        ' Cleared for a reload too, so that the cells written below do not rebuild the model.
        bGridReady = False
        ' One row more than the model holds, because the grid keeps the empty new-row line last;
        ' code below never treats that last row as a subject area.
        grdSubjectAreas.RowCount = MyModel.SubjectAreas.Count + 1
        For i = 0 To MyModel.SubjectAreas.Count - 1
            grdSubjectAreas.Item(COL_ID, i).Value = MyModel.SubjectAreas(i).ID
            grdSubjectAreas.Item(COL_SUBJECT_AREA, i).Value = MyModel.SubjectAreas(i).SubjectAreaName
            grdSubjectAreas.Item(COL_ANALYSIS_AREAS, i).Value = MyModel.SubjectAreas(i).AnalysisArea
            grdSubjectAreas.Item(COL_NOTES, i).Value = MyModel.SubjectAreas(i).Notes
            s = ""
            For j = 0 To MyModel.SubjectAreas(i).MeasureGroupUsages.Count - 1
                s = s & ", " & MyModel.SubjectAreas(i).MeasureGroupUsages.Item(j).MeasureGroupUsedName
            Next
            ' The loop puts ", " before every name, so the first one is cut here: groups A and B
            ' give ", A, B", shown as "A, B". With no groups the cell stays empty.
            If Mid(s, 1, 2) = ", " Then s = Mid(s, 3)
            grdSubjectAreas.Item(COL_MEASUREGROUPS, i).Value = s
        Next
        If MyModel.SubjectAreasNotes Is Nothing Then
            txtNotes.Text = ""
        Else
            txtNotes.Text = MyModel.SubjectAreasNotes
        End If

        If My.Settings.ShowGUIDS Then
            grdSubjectAreas.Columns(COL_ID).Visible = True
        Else
            grdSubjectAreas.Columns(COL_ID).Visible = False
        End If
        ' .NET makes the first row current when the grid fills; Mono waits for a click.
        grdSubjectAreas.CurrentCell = grdSubjectAreas.Item(COL_SUBJECT_AREA, 0)
        ' Set only once the grid is filled, so the CellValueChanged events raised while loading do
        ' not rebuild the model.
        bGridReady = True
        Me.Location = New Point(0, 0)       'Needed to show the subject areas child windows that gets off screen on load.
    End Sub


    Private Sub DeleteSubjectArea()
        Dim i As Integer
        Dim subjectAreaID As Guid

        ' Skips the empty new-row line. RowSelected changes only on a right-click over a cell, so
        ' otherwise it keeps its last value, starting at 0.
        If RowSelected < grdSubjectAreas.RowCount - 1 Then
            MyModel.ModelChanged = True
            ' Under Mono a right-click starts editing the current cell; that edit ends here, so that
            ' ending it later does not put the deleted row back into the model.
            grdSubjectAreas.EndEdit()
            ' The ID cell holds the Guid, and only the first model entry with that ID is removed.
            subjectAreaID = grdSubjectAreas.Item(COL_ID, RowSelected).Value
            For i = 0 To MyModel.SubjectAreas.Count - 1
                If MyModel.SubjectAreas(i).ID = subjectAreaID Then
                    MyModel.SubjectAreas.RemoveAt(i)
                    Exit For
                End If
            Next

            grdSubjectAreas.Rows.RemoveAt(RowSelected)
            FModeller.UpdateSubjectAreasNodes()
        End If
    End Sub


    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        DeleteSubjectArea()
    End Sub

    ''' <summary>
    ''' The edited cell is drawn red while its row still has no ID, black once it has one.
    ''' </summary>
    Private Sub grd_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSubjectAreas.CellEndEdit
        If grdSubjectAreas.Item(COL_ID, e.RowIndex).Value Is Nothing Then
            grdSubjectAreas.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
        Else
            grdSubjectAreas.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
        End If
    End Sub

    Private Sub grd_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSubjectAreas.CellValueChanged
        ' Edits are ignored until LoadFromModel has filled the grid.
        If bGridReady Then
            UpdateSubjectAreasModel()
            FModeller.UpdateSubjectAreasNodes()
        End If
    End Sub


    ''' <summary>
    ''' Mono raises CellValueChanged for a name typed into the new-row line before it adds the row,
    ''' so the rebuild runs again once the row is added, when the row above the new-row line has no
    ''' ID yet. Mono also raises UserAddedRow when the current cell only moves onto the new-row line.
    ''' </summary>
    Private Sub grd_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles grdSubjectAreas.UserAddedRow
        If e.Row.Index > 0 AndAlso grdSubjectAreas.Item(COL_ID, e.Row.Index - 1).Value Is Nothing Then grd_CellValueChanged(sender, Nothing)
    End Sub

    Private Sub grd_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSubjectAreas.MouseDown
        Dim hti As DataGridView.HitTestInfo
        If e.Button = Windows.Forms.MouseButtons.Right Then
            hti = sender.HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell Then
                RowSelected = hti.RowIndex
            End If
        End If
    End Sub


    Private Sub InsertToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertToolStripMenuItem.Click
        InsertRow()
    End Sub

    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSubjectAreas.KeyDown
        If e.KeyCode = Keys.Insert Then
            InsertRow()
        ElseIf e.KeyCode = Keys.Delete Then
            ' Mono's Delete key drops the selected rows without UserDeletingRow, so the model
            ' entries are removed here, before it does.
            grd_UserDeletingRow(sender, Nothing)
        End If
    End Sub

    Public Sub InsertRow()
        ' The empty row goes in above the current row, the row a click selects, and the model
        ' rebuild gives it "[New]" and a fresh ID. Mono leaves the new-row line out of
        ' SelectedRows, so an empty grid has no selected row to go by.
        Dim rowIndex As Integer = grdSubjectAreas.CurrentRow.Index
        grdSubjectAreas.Rows.Insert(rowIndex, 1)
        UpdateSubjectAreasModel()
        FModeller.UpdateSubjectAreasNodes()
        grdSubjectAreas.ClearSelection()
        grdSubjectAreas.Rows(rowIndex).Selected = True
        ' Puts the cursor on the subject area cell of the new row.
        grdSubjectAreas.CurrentCell = grdSubjectAreas.Item(COL_SUBJECT_AREA, rowIndex)
    End Sub

    Public Sub UpdateSubjectAreasModel()
        Dim i As Integer
        Dim tmpSubjectAreas As List(Of CModel.SubjectArea)

        Dim newSubjectArea As CModel.SubjectArea
        Dim j As Integer
        If bGridReady Then
            ' Cleared while rebuilding because writing "[New]" or a new ID into a cell raises
            ' CellValueChanged, which would call this method again.
            bGridReady = False
            ' Copied before the clear so each row's measure group usages can be carried over by
            ' ID; rows with a new ID start with none.
            tmpSubjectAreas = CloneObject(MyModel.SubjectAreas)
            MyModel.SubjectAreas.Clear()
            MyModel.ModelChanged = True
            ' Stops before the last row, the empty new-row line.
            For i = 0 To grdSubjectAreas.RowCount - 2
                If grdSubjectAreas.Item(COL_SUBJECT_AREA, i).Value Is Nothing Then grdSubjectAreas.Item(COL_SUBJECT_AREA, i).Value = "[New]"
                newSubjectArea = New CModel.SubjectArea
                newSubjectArea.SubjectAreaName = grdSubjectAreas.Item(COL_SUBJECT_AREA, i).Value
                newSubjectArea.AnalysisArea = grdSubjectAreas.Item(COL_ANALYSIS_AREAS, i).Value
                newSubjectArea.Notes = grdSubjectAreas.Item(COL_NOTES, i).Value
                If grdSubjectAreas.Item(COL_ID, i).Value Is Nothing Then                  'ID is empty so this is a new subject area
                    newSubjectArea.ID = Guid.NewGuid
                    grdSubjectAreas.Item(COL_ID, i).Value = newSubjectArea.ID
                Else
                    newSubjectArea.ID = grdSubjectAreas.Item(COL_ID, i).Value
                    j = FindSubjectAreaIndexFromID(tmpSubjectAreas, newSubjectArea.ID.ToString)
                    If j <> -1 Then
                        newSubjectArea.MeasureGroupUsages = CloneObject(tmpSubjectAreas(j).MeasureGroupUsages)
                    End If
                End If
                MyModel.SubjectAreas.Add(newSubjectArea)
            Next
            bGridReady = True
        End If
    End Sub

    Private Sub txtNotes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNotes.TextChanged
        MyModel.SubjectAreasNotes = txtNotes.Text
        MyModel.ModelChanged = True
    End Sub

    Private Sub grd_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles grdSubjectAreas.UserDeletedRow
        FModeller.UpdateSubjectAreasNodes()
    End Sub


    ''' <summary>
    ''' Model entries are removed here, before the grid drops the rows, while their ID cells can
    ''' still be read; the new-row line is skipped.
    ''' </summary>
    Private Sub grd_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles grdSubjectAreas.UserDeletingRow
        Dim i As Integer
        Dim j As Integer
        Dim subjectAreaID As Guid
        MyModel.ModelChanged = True
        For i = 0 To grdSubjectAreas.SelectedRows.Count - 1
            If Not grdSubjectAreas.SelectedRows.Item(i).Index = grdSubjectAreas.RowCount - 1 Then
                subjectAreaID = grdSubjectAreas.Item(COL_ID, grdSubjectAreas.SelectedRows.Item(i).Index).Value
                For j = 0 To MyModel.SubjectAreas.Count - 1
                    If MyModel.SubjectAreas(j).ID = subjectAreaID Then
                        MyModel.SubjectAreas.RemoveAt(j)
                        Exit For
                    End If
                Next
            End If
        Next
        FModeller.UpdateSubjectAreasNodes()
    End Sub

    Private Sub grdSubjectAreas_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdSubjectAreas.CellMouseDoubleClick
        Dim i As Integer
        If e.RowIndex < 0 Then Exit Sub
        ' Opens the first child of the selected explorer node whose text equals the clicked row's
        ' subject area name.
        For i = 0 To FModeller.treeExplorer.SelectedNode.Nodes.Count - 1
            If FModeller.treeExplorer.SelectedNode.Nodes.Item(i).Text = grdSubjectAreas.Item(COL_SUBJECT_AREA, e.RowIndex).Value Then
                FModeller.treeExplorer.SelectedNode = FModeller.treeExplorer.SelectedNode.Nodes.Item(i)
                Exit For
            End If
        Next
    End Sub

End Class
