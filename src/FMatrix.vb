''' <summary>
''' Shows a crosstable with one check box column per model dimension and one row per measure group,
''' where a ticked cell means that measure group uses that dimension, and keeps the model's
''' DimensionUsages in step with it. LoadFromModel builds the grid from MyModel. Grid edits end in
''' UpdateDimensionUsagesforMeasureGroup, which rebuilds one group's usage list from its row and
''' keeps the notes and diagram location of every usage that stays ticked. Row index is used as
''' measure group index throughout, which holds because rows are added in model order. The notes box
''' edits the notes of the usage under the current cell, and the public bLoading flag stops
''' load-time events from writing notes or marking the model changed.
''' </summary>
Public Class FMatrix
    ''This form shows a dimension - measuregroup crosstable to define relations
    ''The crosstable shows the dimension usages with a column for each dimension
    ''and checkboxes in each cell that represent the dimension usage
    Public bLoading As Boolean = True

    Sub LoadFromModel()
        bLoading = True
        ' Zeroing both counts drops the previous grid, so every reload starts from scratch.
        grdMatrix.RowCount = 0
        grdMatrix.ColumnCount = 0

        'First, add the columns (dimensions)
        'Add dimension-columns to the grid
        Dim i As Integer
        For i = 0 To MyModel.Dimensions.Count - 1
            Dim oCol As New DataGridViewCheckBoxColumn
            grdMatrix.Columns.Add(oCol)
            grdMatrix.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' The header text is the only link from a column back to its dimension; later code
            ' resolves it by name.
            grdMatrix.Columns(i).HeaderText = MyModel.Dimensions(i).DimensionName.ToString
            grdMatrix.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Next

        'Now add the row for each measure group
        If MyModel.Dimensions.Count > 0 Then
            ' Rows are added only when at least one dimension exists, so a model with no
            ' dimensions shows an empty grid.
            For i = 0 To MyModel.MeasureGroups.Count - 1
                grdMatrix.Rows.Add()
                grdMatrix.Rows(i).HeaderCell.Value = MyModel.MeasureGroups(i).MeasureGroupName
                grdMatrix.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            Next

            'Build checkboxes based on existing dimension usages
            For ii = 0 To grdMatrix.Rows.Count - 1
                For i = 0 To grdMatrix.Columns.Count - 1
                    ' Each cell passes the names from its row and column headers, and CheckUsage
                    ' turns the dimension name back into an ID.
                    If CheckUsage(grdMatrix.Rows(ii).HeaderCell.Value, grdMatrix.Columns(i).HeaderText) = True Then
                        grdMatrix.Item(i, ii).Value = True
                    Else
                        grdMatrix.Item(i, ii).Value = False
                    End If
                    grdMatrix.Item(i, ii).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Next
            Next
            ' This shows the first group's first note before any cell is entered. bLoading is
            ' still True here, so the TextChanged handler does not write it back.
            If MyModel.MeasureGroups.Count > 0 AndAlso MyModel.MeasureGroups(0).DimensionUsages.Count > 0 Then
                txtNotes.Text = MyModel.MeasureGroups(0).DimensionUsages(0).Notes
            End If
        End If
        Me.Visible = True
        Me.WindowState = FormWindowState.Maximized
        ' Cleared only after the grid is filled, because setting cell values and notes above
        ' raises handlers that check this flag.
        bLoading = False
    End Sub

    Public Sub UpdateDimensionUsages()
        'Update all dimension usages in the model, based on the current status of the grid.
        'This can be also used if a dimension was deleted from the model.
        'In this case, the dimension is no longer on the grid.
        For i = 0 To MyModel.MeasureGroups.Count - 1
            ' Row i is rebuilt into measure group i, which relies on LoadFromModel having added
            ' rows in model order.
            UpdateDimensionUsagesforMeasureGroup(i)
        Next
    End Sub
    ''' <summary>
    ''' True when the named measure group has a usage of the named dimension.
    ''' </summary>
    Private Function CheckUsage(ByVal MeasureGroupName As String, ByVal DimensionName As String) As Boolean
        ' Matching here is by dimension ID, whereas FindDimUFromColumn matches by name. Any
        ' measure group with this name that has the ID gives True.
        Dim DimID As Guid = GetGUIDFromDimension(DimensionName)
        For Each mg As CModel.MeasureGroup In MyModel.MeasureGroups
            If mg.MeasureGroupName = MeasureGroupName Then
                For Each du As CModel.DimensionUsage In mg.DimensionUsages
                    If du.DimensionID = DimID Then Return True
                Next
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' A linear scan returning the index of the first usage with the given ID, or -1 when none
    ''' matches; the loop in the rebuild performs the same test inline.
    ''' </summary>
    Private Function FindDimUInOldDimU(ByRef OldDimU As List(Of CModel.DimensionUsage), ByVal Guid As Guid) As Integer
        For i = 0 To OldDimU.Count - 1
            If OldDimU(i).DimensionID = Guid Then
                Return i
            End If
        Next
        Return -1
    End Function

    Private Sub UpdateDimensionUsagesforMeasureGroup(ByVal Rowindex As Integer)
        'update the dimension usages for the selected rowvalue (= measuregroup)
        If Not MyModel Is Nothing Then
            ' Rebuilds during loading do not flag the model as changed.
            If bLoading = False Then MyModel.ModelChanged = True
            Dim newDimU As CModel.DimensionUsage
            ' Copies are taken before the Clear below empties the live list. Each copy gets a new
            ' DiagramLocation, so rebuilt usages share no location objects with the discarded
            ' ones.
            Dim OldDimU As New List(Of CModel.DimensionUsage)
            For i = 0 To MyModel.MeasureGroups(Rowindex).DimensionUsages.Count - 1
                Dim oDimU As New CModel.DimensionUsage
                oDimU.DimensionID = MyModel.MeasureGroups(Rowindex).DimensionUsages(i).DimensionID
                oDimU.DimensionName = MyModel.MeasureGroups(Rowindex).DimensionUsages(i).DimensionName
                oDimU.Notes = MyModel.MeasureGroups(Rowindex).DimensionUsages(i).Notes
                If MyModel.MeasureGroups(Rowindex).DimensionUsages(i).DimensionLocation Is Nothing = False Then
                    Dim oDL As New CModel.DiagramLocation
                    oDL.DiagramHeight = MyModel.MeasureGroups(Rowindex).DimensionUsages(i).DimensionLocation.DiagramHeight
                    oDL.DiagramWidth = MyModel.MeasureGroups(Rowindex).DimensionUsages(i).DimensionLocation.DiagramWidth
                    oDL.DiagramX = MyModel.MeasureGroups(Rowindex).DimensionUsages(i).DimensionLocation.DiagramX
                    oDL.DiagramY = MyModel.MeasureGroups(Rowindex).DimensionUsages(i).DimensionLocation.DiagramY
                    oDimU.DimensionLocation = oDL
                End If
                OldDimU.Add(oDimU)

            Next
            ' From here the list holds only ticked columns, in column order; unticked columns and
            ' dimensions without a column are dropped.
            MyModel.MeasureGroups(Rowindex).DimensionUsages.Clear()
            Dim iPos As Integer
            For i = 0 To grdMatrix.Columns.Count - 1
                ' The value is a Boolean, which a check box cell shows ticked under Mono too.
                If grdMatrix.Item(i, Rowindex).Value = True Then
                    'Create a dimension usage

                    Dim DimID As Guid = GetGUIDFromDimension(grdMatrix.Columns(i).HeaderText)
                    'If the dimension does not exist we will try to create it
                    iPos = -1
                    ' Example: the old usages are A with notes and a location, and B; the row
                    ' ticks B and C. The result is a copy of B (found here, iPos set) followed by
                    ' a new C. A is gone.
                    For iO As Integer = 0 To OldDimU.Count - 1
                        If OldDimU(iO).DimensionID = DimID Then
                            iPos = iO
                            newDimU = New CModel.DimensionUsage
                            newDimU.DimensionID = OldDimU(iO).DimensionID
                            newDimU.DimensionName = OldDimU(iO).DimensionName
                            newDimU.Notes = OldDimU(iO).Notes
                            If OldDimU(iO).DimensionLocation Is Nothing = False Then
                                Dim oDL As New CModel.DiagramLocation
                                oDL.DiagramHeight = OldDimU(iO).DimensionLocation.DiagramHeight
                                oDL.DiagramWidth = OldDimU(iO).DimensionLocation.DiagramWidth
                                oDL.DiagramX = OldDimU(iO).DimensionLocation.DiagramX
                                oDL.DiagramY = OldDimU(iO).DimensionLocation.DiagramY
                                newDimU.DimensionLocation = oDL
                            End If
                            MyModel.MeasureGroups(Rowindex).DimensionUsages.Add(newDimU)
                            newDimU = Nothing
                            Exit For
                        End If
                    Next

                    ' No old usage had this ID. The new usage takes its name from the column
                    ' header and its notes from whatever txtNotes currently shows.
                    If iPos = -1 Then
                        newDimU = New CModel.DimensionUsage
                        newDimU.DimensionID = GetGUIDFromDimension(grdMatrix.Columns(i).HeaderText)
                        newDimU.DimensionName = grdMatrix.Columns(i).HeaderText
                        newDimU.Notes = txtNotes.Text
                        MyModel.MeasureGroups(Rowindex).DimensionUsages.Add(newDimU)
                        newDimU = Nothing
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub grdMatrix_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdMatrix.CellEndEdit
        ' Any finished cell edit rebuilds the whole usage list of that row, not just the edited
        ' cell.
        UpdateDimensionUsagesforMeasureGroup(e.RowIndex)
    End Sub
    ''' <summary>
    ''' Matches by DimensionName against the column header and returns -1 when the row's group has
    ''' no usage of that name.
    ''' </summary>
    Private Function FindDimUFromColumn(ByVal row As Integer, ByVal col As Integer) As Integer
        For i = 0 To MyModel.MeasureGroups(row).DimensionUsages.Count - 1
            If MyModel.MeasureGroups(row).DimensionUsages(i).DimensionName = grdMatrix.Columns(col).HeaderText Then
                Return i
            End If
        Next
        Return -1
    End Function
    Private Sub grdMatrix_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdMatrix.CellEnter
        If Not grdMatrix.CurrentCell Is Nothing Then
            ' A ticked cell opens the notes panel for that pair.
            If grdMatrix.CurrentCell.Value = True Then
                SplitContainer1.Panel2.Enabled = True
                lblCorrelation.Text = "Notes about " & grdMatrix.CurrentRow.HeaderCell.Value.ToString & " <-> " & grdMatrix.Columns(e.ColumnIndex).HeaderText.ToString
                ' This stays in force for the rest of the handler. When the lookup gives -1, the
                ' failing assignment is skipped and txtNotes keeps its previous text.
                On Error Resume Next
                txtNotes.Text = MyModel.MeasureGroups(e.RowIndex).DimensionUsages(FindDimUFromColumn(e.RowIndex, e.ColumnIndex)).Notes
            Else
                SplitContainer1.Panel2.Enabled = False
                lblCorrelation.Text = "No correlation"
                ' Setting txtNotes.Text here, and on the line above, raises txtNotes_TextChanged.
                txtNotes.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every assignment to txtNotes.Text in this form re-enters here, so showing notes also writes
    ''' them back.
    ''' </summary>
    Private Sub txtNotes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNotes.TextChanged
        ' Errors are skipped, so a cell with no matching usage (index -1) or no current row leaves
        ' the notes alone. ModelChanged is still set. While the grid loads, the notes are left alone.
        If bLoading Then Exit Sub
        On Error Resume Next
        ' The group comes from the current row and the usage from a name match on the current
        ' cell.
        MyModel.MeasureGroups(grdMatrix.CurrentRow.Index).DimensionUsages(FindDimUFromColumn(grdMatrix.CurrentCell.RowIndex, grdMatrix.CurrentCell.ColumnIndex)).Notes = txtNotes.Text
        MyModel.ModelChanged = True
    End Sub

    Private Sub grdMatrix_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdMatrix.CellValueChanged
        If grdMatrix.CurrentCell Is Nothing = False Then
            ' The notes box is emptied on both branches. New usages made by the rebuild take their
            ' notes from txtNotes, so a freshly ticked pair starts with empty notes when the
            ' rebuild follows.
            If grdMatrix.CurrentCell.Value = True Then
                SplitContainer1.Panel2.Enabled = True
                lblCorrelation.Text = "Notes about " & grdMatrix.CurrentRow.HeaderCell.Value.ToString & " <-> " & grdMatrix.Columns(grdMatrix.CurrentCell.ColumnIndex).HeaderText.ToString
                txtNotes.Text = ""
            Else
                SplitContainer1.Panel2.Enabled = False
                lblCorrelation.Text = "No correlation"
                txtNotes.Text = ""
            End If
        End If
        ' Forces a repaint so the committed check state shows at once.
        grdMatrix.Invalidate()
    End Sub

    ''' <summary>
    ''' EndEdit raises CellEndEdit, which rebuilds the clicked row's usages.
    ''' </summary>
    Private Sub grdMatrix_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdMatrix.CellContentClick
        ' Mono raises no CurrentCellDirtyStateChanged for a check box, so the click ends the edit.
        grdMatrix.EndEdit()
    End Sub

    ''' <summary>
    ''' Committing as soon as the cell turns dirty updates the value without leaving the cell, which
    ''' raises CellValueChanged straight after a click.
    ''' </summary>
    Private Sub grdMatrix_CurrentCellDirtyStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdMatrix.CurrentCellDirtyStateChanged
        If grdMatrix.IsCurrentCellDirty Then
            grdMatrix.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub
End Class
