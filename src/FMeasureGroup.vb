''' <summary>
''' One measure group: its facts, its columns and its notes. Every edit goes straight into MyModel;
''' the Insert key or the menu inserts a row, Delete or the menu deletes the selected ones. The
''' columns grid is laid out and read as FDimension's is.
''' </summary>
Public Class FMeasureGroup
    Private Const COL_ID As Integer = 0
    Private Const COL_NAME As Integer = 1
    Private Const COL_TYPE As Integer = 2
    Private Const COL_DESC As Integer = 3

    Private MeasureGroupID As String
    Private bGridReady As Boolean = False

    ''' <summary>
    ''' The measure group being edited, looked up again on each edit because the Measure Groups grid
    ''' rebuilds the model's list.
    ''' </summary>
    Private Function CurrentMeasureGroup() As CModel.MeasureGroup
        Dim i As Integer = FindMeasureGroupIndexFromID(MyModel.MeasureGroups, New Guid(MeasureGroupID))
        If i = -1 Then Return Nothing
        Return MyModel.MeasureGroups(i)
    End Function

    Public Sub LoadFromModel(ByVal ID As String)
        bGridReady = False
        MeasureGroupID = ID
        Dim mg As CModel.MeasureGroup = CurrentMeasureGroup()
        If mg Is Nothing Then Exit Sub
        grdFacts.RowCount = mg.Facts.Count + 1
        For i As Integer = 0 To mg.Facts.Count - 1
            grdFacts.Rows(i).Tag = mg.Facts(i)
            grdFacts(COL_ID, i).Value = mg.Facts(i).ID
            grdFacts(COL_NAME, i).Value = mg.Facts(i).Name
            grdFacts(COL_TYPE, i).Value = mg.Facts(i).Type
            grdFacts(COL_DESC, i).Value = mg.Facts(i).Description
        Next
        grdFacts.Columns(COL_ID).Visible = My.Settings.ShowGUIDS
        FDimension.LoadColumnGrid(grdColumns, mg.Columns)
        txtNotes.Text = mg.Notes
        bGridReady = True
    End Sub

    ''' <summary>
    ''' Lists the measure group's facts as the child nodes of its explorer node.
    ''' </summary>
    Public Sub UpdateFactNodes()
        Dim mg As CModel.MeasureGroup = CurrentMeasureGroup()
        If mg Is Nothing Then Exit Sub
        For Each cnode As TreeNode In FModeller.treeExplorer.Nodes.Find(MeasureGroupID, True)
            cnode.Nodes.Clear()
            For Each fact As CModel.Fact In mg.Facts
                FModeller.AddTreeViewNode(cnode.Nodes, fact.Name, NodeTypes.Dataset, fact.Description, fact.ID.ToString)
            Next
            If My.Settings.AutoExpandNodes = True Then cnode.Expand()
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the measure group's facts and columns from the grids, in grid order; each row keeps
    ''' its fact in its Tag.
    ''' </summary>
    Private Sub UpdateMeasureGroup()
        Dim mg As CModel.MeasureGroup = CurrentMeasureGroup()
        If mg Is Nothing Then Exit Sub
        ' Cleared so that the "[New]" and ID writes below do not come back in here.
        bGridReady = False
        mg.Facts = New List(Of CModel.Fact)
        For i As Integer = 0 To grdFacts.RowCount - 2
            If grdFacts(COL_NAME, i).Value Is Nothing Then grdFacts(COL_NAME, i).Value = "[New]"
            Dim fact As CModel.Fact = grdFacts.Rows(i).Tag
            If fact Is Nothing Then
                fact = New CModel.Fact
                fact.ID = Guid.NewGuid
                grdFacts.Rows(i).Tag = fact
                grdFacts(COL_ID, i).Value = fact.ID
            End If
            fact.Name = grdFacts(COL_NAME, i).Value
            fact.Type = grdFacts(COL_TYPE, i).Value
            fact.Description = grdFacts(COL_DESC, i).Value
            mg.Facts.Add(fact)
        Next
        mg.Columns = FDimension.ColumnsFromGrid(grdColumns)
        mg.Notes = txtNotes.Text
        MyModel.ModelChanged = True
        bGridReady = True
        UpdateFactNodes()
    End Sub

    Private Sub grd_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles grdFacts.CellValueChanged, grdFacts.UserDeletedRow, grdColumns.CellValueChanged, grdColumns.UserDeletedRow, txtNotes.TextChanged
        If bGridReady Then UpdateMeasureGroup()
    End Sub

    Private Sub grd_UserAddedRow(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs) Handles grdFacts.UserAddedRow, grdColumns.UserAddedRow
        If FDimension.RowTyped(sender, e) Then grd_Changed(sender, e)
    End Sub

    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdFacts.KeyDown, grdColumns.KeyDown
        If e.KeyCode = Keys.Insert Then FDimension.InsertGridRow(sender, AddressOf UpdateMeasureGroup)
        ' As in FDimension, the rebuild runs once the Delete key has dropped the rows.
        If e.KeyCode = Keys.Delete Then BeginInvoke(New Action(AddressOf UpdateMeasureGroup))
    End Sub

    Private Sub InsertToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InsertToolStripMenuItem.Click
        FDimension.InsertGridRow(mnuGrid.SourceControl, AddressOf UpdateMeasureGroup)
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        FDimension.DeleteGridRows(mnuGrid.SourceControl, AddressOf UpdateMeasureGroup)
    End Sub

End Class
