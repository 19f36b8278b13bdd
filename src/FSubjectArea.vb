''' <summary>
''' One subject area: its name, analysis area and notes, and the model's measure groups it uses,
''' ticked in the grid. Every edit goes straight into MyModel.
''' </summary>
Public Class FSubjectArea
    Private Const COL_USED As Integer = 0
    Private Const COL_MEASUREGROUP As Integer = 1

    Private SubjectAreaID As String
    Private bGridReady As Boolean = False

    ''' <summary>
    ''' The subject area being edited, looked up again on each edit because the Subject Areas grid
    ''' rebuilds the model's list.
    ''' </summary>
    Private Function CurrentSubjectArea() As CModel.SubjectArea
        Dim i As Integer = FindSubjectAreaIndexFromID(MyModel.SubjectAreas, SubjectAreaID)
        If i = -1 Then Return Nothing
        Return MyModel.SubjectAreas(i)
    End Function

    Public Sub LoadFromModel(ByVal ID As String)
        bGridReady = False
        SubjectAreaID = ID
        Dim sa As CModel.SubjectArea = CurrentSubjectArea()
        If sa Is Nothing Then Exit Sub
        txtName.Text = sa.SubjectAreaName
        txtAnalysisArea.Text = sa.AnalysisArea
        txtNotes.Text = sa.Notes
        grdMeasureGroups.RowCount = MyModel.MeasureGroups.Count
        For i As Integer = 0 To MyModel.MeasureGroups.Count - 1
            grdMeasureGroups(COL_MEASUREGROUP, i).Value = MyModel.MeasureGroups(i).MeasureGroupName
            grdMeasureGroups(COL_USED, i).Value = sa.MeasureGroupUsages.Exists(Function(u) u.ID = MyModel.MeasureGroups(i).ID)
        Next
        bGridReady = True
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged, txtAnalysisArea.TextChanged, txtNotes.TextChanged
        If Not bGridReady Then Exit Sub
        Dim sa As CModel.SubjectArea = CurrentSubjectArea()
        If sa Is Nothing Then Exit Sub
        ' A blank name is stored as "[New]", as the Subject Areas grid does.
        sa.SubjectAreaName = If(Trim(txtName.Text) = "", "[New]", txtName.Text)
        sa.AnalysisArea = txtAnalysisArea.Text
        sa.Notes = txtNotes.Text
        MyModel.ModelChanged = True
        For Each node As TreeNode In FModeller.treeExplorer.Nodes.Find(SubjectAreaID, True)
            node.Text = sa.SubjectAreaName
        Next
    End Sub

    ''' <summary>
    ''' Commits a tick at once, so that the usage list follows every click.
    ''' </summary>
    Private Sub grdMeasureGroups_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMeasureGroups.CurrentCellDirtyStateChanged
        If grdMeasureGroups.IsCurrentCellDirty Then grdMeasureGroups.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub grdMeasureGroups_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdMeasureGroups.CellContentClick
        ' Mono raises no CurrentCellDirtyStateChanged for a check box, so the click ends the edit.
        grdMeasureGroups.EndEdit()
    End Sub

    Private Sub grdMeasureGroups_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdMeasureGroups.CellValueChanged
        If Not bGridReady Then Exit Sub
        Dim sa As CModel.SubjectArea = CurrentSubjectArea()
        If sa Is Nothing Then Exit Sub
        sa.MeasureGroupUsages.Clear()
        For i As Integer = 0 To grdMeasureGroups.RowCount - 1
            If CBool(grdMeasureGroups(COL_USED, i).Value) Then
                Dim usage As New CModel.MeasureGroupUsage
                usage.ID = MyModel.MeasureGroups(i).ID
                usage.MeasureGroupUsedName = MyModel.MeasureGroups(i).MeasureGroupName
                sa.MeasureGroupUsages.Add(usage)
            End If
        Next
        MyModel.ModelChanged = True
    End Sub

End Class
