''' <summary>
''' An options dialog that copies application settings into checkboxes, a text box, a renderer list
''' and two audit-column grids, and writes them back when OK is pressed. Load splits each stored
''' audit entry into a name cell and a type cell with MGlobals.First and Second, and OK joins each
''' grid row back with "|". Choosing a node in the options tree shows one of four panels. The
''' renderer choice goes into settings as soon as it changes, not on OK.
''' </summary>
Public Class FOptions

    Private RendererClick As Boolean = False

    Private Sub FOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Appearance is the panel shown first, matching the "Appearance" case in the tree handler.
        pnlDimAudit.Visible = False
        pnlFactAudit.Visible = False
        pnlEnvironment.Visible = False
        pnlAppearance.Visible = True
        Dim i As Integer

        txtProjectPath.Text = My.Settings.ProjectPath
        ' An empty stored path falls back to the process's current working directory.
        If txtProjectPath.Text = "" Then
            txtProjectPath.Text = Environment.CurrentDirectory
        End If
        chkOpenLastModel.Checked = My.Settings.OpenLastModel
        chkAutosave.Checked = My.Settings.Autosave
        chkShowGUID.Checked = My.Settings.ShowGUIDS
        chkAutoExpand.Checked = My.Settings.AutoExpandNodes
        chkShowColumnMetadata.Checked = My.Settings.ShowColumnMetadata


        ' Setting SelectedIndex here can raise cboRenderer_SelectedIndexChanged, which writes the
        ' same value straight back to settings.
        cboRenderer.SelectedIndex = CInt(My.Settings.RendererType)

        ' One row more than the entries: the grid's last row is its new-row line, whose values Mono
        ' does not keep.
        grdDimensionColumns.RowCount = My.Settings.DimAuditColumns.Count + 1
        For i = 0 To My.Settings.DimAuditColumns.Count - 1
            ' Column 0 holds the column name and column 1 its SQL type.
            grdDimensionColumns.Item(0, i).Value = MGlobals.First(My.Settings.DimAuditColumns(i).ToString)
            grdDimensionColumns.Item(1, i).Value = MGlobals.Second(My.Settings.DimAuditColumns(i).ToString)
        Next

        grdColumnFacts.RowCount = My.Settings.FactAuditColumns.Count + 1
        For i = 0 To My.Settings.FactAuditColumns.Count - 1
            grdColumnFacts.Item(0, i).Value = MGlobals.First(My.Settings.FactAuditColumns(i).ToString)
            grdColumnFacts.Item(1, i).Value = MGlobals.Second(My.Settings.FactAuditColumns(i).ToString)
        Next


    End Sub

    Private Sub btnProjectPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProjectPath.Click
        Dim SelectPath As New FolderBrowserDialog
        SelectPath.Description = "Select project path for Kimball model source files."
        SelectPath.ShowNewFolderButton = True
        ' The browser always starts at the working directory, not at the path in the text box.
        ' Cancelling leaves the text box as it was.
        SelectPath.SelectedPath = Environment.CurrentDirectory
        If SelectPath.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtProjectPath.Text = SelectPath.SelectedPath
        End If
        ' The dialog is disposed whether or not a folder was chosen.
        SelectPath.Dispose()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim i As Integer

        My.Settings.ProjectPath = txtProjectPath.Text
        My.Settings.OpenLastModel = chkOpenLastModel.Checked
        My.Settings.Autosave = chkAutosave.Checked
        My.Settings.ShowGUIDS = chkShowGUID.Checked
        My.Settings.AutoExpandNodes = chkAutoExpand.Checked
        My.Settings.ShowColumnMetadata = chkShowColumnMetadata.Checked

        ' The collection is cleared and rebuilt in grid order, so deleted rows disappear. For
        ' example, a row with "ETL_ID" and "int" is stored as "ETL_ID|int". A blank type cell is
        ' Nothing and concatenates as empty text, giving "ETL_ID|".
        My.Settings.DimAuditColumns.Clear()
        ' The last row is the empty new-row line.
        For i = 0 To grdDimensionColumns.RowCount - 2
            My.Settings.DimAuditColumns.Add(grdDimensionColumns.Item(0, i).Value & "|" & grdDimensionColumns.Item(1, i).Value)
        Next

        My.Settings.FactAuditColumns.Clear()
        For i = 0 To grdColumnFacts.RowCount - 2
            My.Settings.FactAuditColumns.Add(grdColumnFacts.Item(0, i).Value & "|" & grdColumnFacts.Item(1, i).Value)
        Next

        ' Settings are saved before the modeller's tree is rebuilt. The dialog closes only after
        ' both steps.
        My.Settings.Save()
        FModeller.RebuildTree()
        Me.Close()
    End Sub

    Private Sub treeOptions_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeOptions.AfterSelect
        pnlDimAudit.Visible = False
        pnlFactAudit.Visible = False
        pnlEnvironment.Visible = False
        pnlAppearance.Visible = False

        ' Panels are matched on the node's exact text. Any other node text leaves all four panels
        ' hidden.
        Select Case treeOptions.SelectedNode.Text
            Case "Environment"
                pnlEnvironment.Visible = True
            Case "Dimension Audit Columns"
                pnlDimAudit.Visible = True
            Case "Fact Audit Columns"
                pnlFactAudit.Visible = True
            Case "Appearance"
                pnlAppearance.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Fact defaults differ from the dimension set only at row 4, ETL_RowIsCurrent bit.
    ''' </summary>
    Private Sub btnFactAuditReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFactAuditReset.Click
        grdColumnFacts.Rows.Clear()
        ' Seven rows means the six defaults plus the new-row line, which OK's RowCount - 2 loop
        ' skips. Reset only changes the grid; nothing is stored until OK.
        grdColumnFacts.RowCount = 7
        grdColumnFacts.Item(0, 0).Value = "ETL_ID"
        grdColumnFacts.Item(1, 0).Value = "int"

        grdColumnFacts.Item(0, 1).Value = "ETL_StartDate"
        grdColumnFacts.Item(1, 1).Value = "int"

        grdColumnFacts.Item(0, 2).Value = "ETL_EndDate"
        grdColumnFacts.Item(1, 2).Value = "int"

        grdColumnFacts.Item(0, 3).Value = "ETL_UpdatedBy"
        grdColumnFacts.Item(1, 3).Value = "varchar(20)"

        grdColumnFacts.Item(0, 4).Value = "ETL_RowIsCurrent"
        grdColumnFacts.Item(1, 4).Value = "bit"

        grdColumnFacts.Item(0, 5).Value = "ETL_ETLDate"
        grdColumnFacts.Item(1, 5).Value = "datetime"
    End Sub

    Private Sub btnDimAuditReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDimAuditReset.Click
        grdDimensionColumns.Rows.Clear()
        ' Six dimension defaults plus the new-row line. The only difference from the fact set is
        ' row 4.
        grdDimensionColumns.RowCount = 7
        grdDimensionColumns.Item(0, 0).Value = "ETL_ID"
        grdDimensionColumns.Item(1, 0).Value = "int"

        grdDimensionColumns.Item(0, 1).Value = "ETL_StartDate"
        grdDimensionColumns.Item(1, 1).Value = "int"

        grdDimensionColumns.Item(0, 2).Value = "ETL_EndDate"
        grdDimensionColumns.Item(1, 2).Value = "int"

        grdDimensionColumns.Item(0, 3).Value = "ETL_UpdatedBy"
        grdDimensionColumns.Item(1, 3).Value = "varchar(20)"

        grdDimensionColumns.Item(0, 4).Value = "ETL_RowChangeReason"
        grdDimensionColumns.Item(1, 4).Value = "varchar(20)"

        grdDimensionColumns.Item(0, 5).Value = "ETL_ETLDate"
        grdDimensionColumns.Item(1, 5).Value = "datetime"
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Any change forces the box back to checked, so it cannot be cleared. Setting it to the
        ' value it already has raises no further event.
        CheckBox1.Checked = True
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        CheckBox2.Checked = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The selected renderer is already in settings from the combo box handler, so this only
        ' asks the modeller to apply it.
        FModeller.SetRenderer()
    End Sub

    Private Sub cboRenderer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRenderer.SelectedIndexChanged
        ' This is written at once rather than on OK, so closing without OK does not undo it. It is
        ' saved to disk only when My.Settings.Save next runs.
        My.Settings.RendererType = cboRenderer.SelectedIndex
    End Sub
End Class
