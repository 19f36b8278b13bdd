Public Class FModel

    Dim oldName As String
    Dim bGridReady As Boolean = False

    Sub LoadFromModel()
        ' Filling cells raises CellValueChanged, and filling the notes TextChanged; the flag stops
        ' those writes from being copied back into the model and marking it changed.
        bGridReady = False
        ' The change handler reads row 0 as name and row 1 as description, so row order is fixed.
        grdModel.RowCount = 11
        grdModel.ColumnCount = 2

        grdModel.Item(0, 0).Value = "Model Name"
        grdModel.Item(0, 1).Value = "Description"
        grdModel.Item(0, 2).Value = "Path"
        grdModel.Item(0, 3).Value = "Created By"
        grdModel.Item(0, 4).Value = "Created"
        grdModel.Item(0, 5).Value = "Last Updated By"
        grdModel.Item(0, 6).Value = "Last Updated"
        grdModel.Item(0, 7).Value = "Version"
        grdModel.Item(0, 8).Value = "Model Format"
        grdModel.Item(0, 9).Value = "Measure Groups"
        grdModel.Item(0, 10).Value = "Dimensions"

        ' Captured before filling so an edit can tell whether the name really changed and the tree
        ' needs rebuilding.
        oldName = MGlobals.MyModel.Name

        grdModel.Item(1, 0).Value = MGlobals.MyModel.Name
        grdModel.Item(1, 1).Value = MGlobals.MyModel.Description
        grdModel.Item(1, 2).Value = MGlobals.ModelPath
        grdModel.Item(1, 3).Value = MGlobals.MyModel.CreatedBy
        grdModel.Item(1, 4).Value = MGlobals.MyModel.Created
        grdModel.Item(1, 5).Value = MGlobals.MyModel.LastUpdatedBy
        grdModel.Item(1, 6).Value = MGlobals.MyModel.LastUpdated
        grdModel.Item(1, 7).Value = MGlobals.MyModel.Version
        grdModel.Item(1, 8).Value = MGlobals.MyModel.ModelFormat
        grdModel.Item(1, 9).Value = MGlobals.MyModel.MeasureGroups.Count
        grdModel.Item(1, 10).Value = MGlobals.MyModel.Dimensions.Count

        txtNotes.Text = MGlobals.MyModel.Notes.ToString

        ' The value column is read-only by default; only name and description open for editing.
        ' As .NET does when a cell of a read-only column is opened, the column is opened and its
        ' other cells closed, which Mono does not do by itself.
        grdModel.Columns(1).ReadOnly = False
        grdModel.Item(1, 0).ReadOnly = False
        grdModel.Item(1, 1).ReadOnly = False
        For i As Integer = 2 To 10
            grdModel.Item(1, i).ReadOnly = True
            grdModel.Item(1, i).Style.BackColor = SystemColors.Control
        Next

        bGridReady = True
    End Sub

    Private Sub grdModel_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdModel.CellValueChanged
        If bGridReady Then
            MGlobals.MyModel.Name = grdModel.Item(1, 0).Value
            MGlobals.MyModel.Description = grdModel.Item(1, 1).Value
            MGlobals.MyModel.ModelChanged = True
            If MGlobals.MyModel.Name <> oldName Then
                FModeller.RebuildTree()
            End If
        End If
    End Sub
    Private Sub txtNotes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNotes.TextChanged
        If bGridReady Then
            MGlobals.MyModel.Notes = txtNotes.Text
            MGlobals.MyModel.ModelChanged = True
        End If
    End Sub
End Class
