''' <summary>
''' One dimension: its attributes, its columns and its notes. Every edit goes straight into
''' MyModel; the Insert key or the menu inserts a row, Delete or the menu deletes the selected ones.
''' </summary>
Public Class FDimension
    ''' <summary>
    ''' Both grids keep the ID and the name in their first two columns; FMeasureGroup's columns
    ''' grid has the same order as this one.
    ''' </summary>
    Friend Const COL_ID As Integer = 0
    Friend Const COL_NAME As Integer = 1
    Private Const COL_DESC As Integer = 2
    Private Const COL_KEY As Integer = 3
    Friend Const COL_DATATYPE As Integer = 2
    Friend Const COL_NULLABLE As Integer = 3
    Friend Const COL_ATTRIBUTE As Integer = 4

    Private DimensionID As String
    Private bGridReady As Boolean = False

    ''' <summary>
    ''' The dimension being edited, looked up again on each edit because the Dimensions grid
    ''' rebuilds the model's list.
    ''' </summary>
    Private Function CurrentDimension() As CModel.Dimension
        Dim i As Integer = FindDimensionIndexFromID(MyModel.Dimensions, DimensionID)
        If i = -1 Then Return Nothing
        Return MyModel.Dimensions(i)
    End Function

    Public Sub LoadFromModel(ByVal ID As String)
        bGridReady = False
        DimensionID = ID
        Dim dim1 As CModel.Dimension = CurrentDimension()
        If dim1 Is Nothing Then Exit Sub
        ' The extra row is the grid's new-row line, as in the list editors.
        grdAttributes.RowCount = dim1.Attributes.Count + 1
        For i As Integer = 0 To dim1.Attributes.Count - 1
            grdAttributes.Rows(i).Tag = dim1.Attributes(i)
            grdAttributes(COL_ID, i).Value = dim1.Attributes(i).ID
            grdAttributes(COL_NAME, i).Value = dim1.Attributes(i).Name
            grdAttributes(COL_DESC, i).Value = dim1.Attributes(i).Description
            grdAttributes(COL_KEY, i).Value = dim1.Attributes(i).Key
        Next
        grdAttributes.Columns(COL_ID).Visible = My.Settings.ShowGUIDS
        LoadColumnGrid(grdColumns, dim1.Columns)
        txtNotes.Text = dim1.Notes
        bGridReady = True
    End Sub

    ''' <summary>
    ''' Lists the dimension's attributes as the child nodes of its explorer node.
    ''' </summary>
    Public Sub UpdateAttributeNodes()
        Dim dim1 As CModel.Dimension = CurrentDimension()
        If dim1 Is Nothing Then Exit Sub
        For Each cnode As TreeNode In FModeller.treeExplorer.Nodes.Find(DimensionID, True)
            cnode.Nodes.Clear()
            For Each attr As CModel.Attribute In dim1.Attributes
                FModeller.AddTreeViewNode(cnode.Nodes, attr.Name, NodeTypes.ModelFolder, attr.Description, attr.ID.ToString)
            Next
            If My.Settings.AutoExpandNodes = True Then cnode.Expand()
        Next
    End Sub

    Friend Shared Sub LoadColumnGrid(ByVal grid As DataGridView, ByVal Columns As List(Of CModel.Column))
        grid.RowCount = Columns.Count + 1
        For i As Integer = 0 To Columns.Count - 1
            grid.Rows(i).Tag = Columns(i)
            grid(COL_ID, i).Value = Columns(i).ID
            grid(COL_NAME, i).Value = Columns(i).ColumnName
            grid(COL_DATATYPE, i).Value = Columns(i).DataType
            grid(COL_NULLABLE, i).Value = Columns(i).Nullable
            grid(COL_ATTRIBUTE, i).Value = Columns(i).Attribute_Name
        Next
        grid.Columns(COL_ID).Visible = My.Settings.ShowGUIDS
    End Sub

    ''' <summary>
    ''' The columns in grid order. Each row keeps its column, with its other fields, in its Tag; a
    ''' new row gets a new column and ID, and a blank name becomes "[New]".
    ''' </summary>
    Friend Shared Function ColumnsFromGrid(ByVal grid As DataGridView) As List(Of CModel.Column)
        Dim Columns As New List(Of CModel.Column)
        For i As Integer = 0 To grid.RowCount - 2
            If grid(COL_NAME, i).Value Is Nothing Then grid(COL_NAME, i).Value = "[New]"
            Dim col As CModel.Column = grid.Rows(i).Tag
            If col Is Nothing Then
                col = New CModel.Column
                col.ID = Guid.NewGuid
                grid.Rows(i).Tag = col
                grid(COL_ID, i).Value = col.ID
            End If
            col.ColumnName = grid(COL_NAME, i).Value
            col.DataType = grid(COL_DATATYPE, i).Value
            col.Nullable = CBool(grid(COL_NULLABLE, i).Value)
            Columns.Add(col)
        Next
        Return Columns
    End Function

    ''' <summary>
    ''' Rebuilds the dimension's attributes and columns from the grids, in grid order. Each row keeps
    ''' its attribute in its Tag, since attributes made from a dropped table share an empty ID.
    ''' </summary>
    Private Sub UpdateDimension()
        Dim dim1 As CModel.Dimension = CurrentDimension()
        If dim1 Is Nothing Then Exit Sub
        ' Cleared so that the "[New]" and ID writes below do not come back in here.
        bGridReady = False
        dim1.Attributes = New List(Of CModel.Attribute)
        For i As Integer = 0 To grdAttributes.RowCount - 2
            If grdAttributes(COL_NAME, i).Value Is Nothing Then grdAttributes(COL_NAME, i).Value = "[New]"
            Dim attr As CModel.Attribute = grdAttributes.Rows(i).Tag
            If attr Is Nothing Then
                attr = New CModel.Attribute
                attr.ID = Guid.NewGuid
                grdAttributes.Rows(i).Tag = attr
                grdAttributes(COL_ID, i).Value = attr.ID
            End If
            attr.Name = grdAttributes(COL_NAME, i).Value
            attr.Description = grdAttributes(COL_DESC, i).Value
            attr.Key = CBool(grdAttributes(COL_KEY, i).Value)
            dim1.Attributes.Add(attr)
        Next
        dim1.Columns = ColumnsFromGrid(grdColumns)
        dim1.Notes = txtNotes.Text
        MyModel.ModelChanged = True
        bGridReady = True
        UpdateAttributeNodes()
    End Sub

    Private Sub grd_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles grdAttributes.CellValueChanged, grdAttributes.UserDeletedRow, grdColumns.CellValueChanged, grdColumns.UserDeletedRow, txtNotes.TextChanged
        If bGridReady Then UpdateDimension()
    End Sub

    ''' <summary>
    ''' Mono raises CellValueChanged for a name typed into the new-row line before it adds the row,
    ''' so the rebuild runs again once the row is added, when the row above the new-row line has no
    ''' item in its Tag yet. Mono also raises UserAddedRow when the current cell only moves there.
    ''' FMeasureGroup's grids do the same.
    ''' </summary>
    Friend Shared Function RowTyped(ByVal grid As DataGridView, ByVal e As DataGridViewRowEventArgs) As Boolean
        Return e.Row.Index > 0 AndAlso grid.Rows(e.Row.Index - 1).Tag Is Nothing
    End Function

    Private Sub grd_UserAddedRow(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs) Handles grdAttributes.UserAddedRow, grdColumns.UserAddedRow
        If RowTyped(sender, e) Then grd_Changed(sender, e)
    End Sub

    ''' <summary>
    ''' Inserts a blank row above the grid's current row; the rebuild that follows names it "[New]".
    ''' FMeasureGroup's grids insert the same way.
    ''' </summary>
    Friend Shared Sub InsertGridRow(ByVal grid As DataGridView, ByVal rebuild As Action)
        Dim index As Integer = If(grid.CurrentRow Is Nothing, grid.RowCount - 1, grid.CurrentRow.Index)
        grid.Rows.Insert(index, 1)
        rebuild()
        grid.CurrentCell = grid(COL_NAME, index)
    End Sub

    ''' <summary>
    ''' Removes the selected rows but the new-row line, then rebuilds.
    ''' </summary>
    Friend Shared Sub DeleteGridRows(ByVal grid As DataGridView, ByVal rebuild As Action)
        For Each r As DataGridViewRow In grid.SelectedRows
            If Not r.IsNewRow Then grid.Rows.Remove(r)
        Next
        rebuild()
    End Sub

    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdAttributes.KeyDown, grdColumns.KeyDown
        If e.KeyCode = Keys.Insert Then InsertGridRow(sender, AddressOf UpdateDimension)
        ' Mono's Delete key drops the selected rows after this, without UserDeletedRow, so the
        ' rebuild is queued to run once they are gone.
        If e.KeyCode = Keys.Delete Then BeginInvoke(New Action(AddressOf UpdateDimension))
    End Sub

    Private Sub InsertToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InsertToolStripMenuItem.Click
        InsertGridRow(mnuGrid.SourceControl, AddressOf UpdateDimension)
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        DeleteGridRows(mnuGrid.SourceControl, AddressOf UpdateDimension)
    End Sub

End Class
