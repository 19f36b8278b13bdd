' Drives the model explorer tree of the main window: selecting a node opens or reuses one tabbed
' editor per node kind and reloads it from MyModel, while the right-click, delete and new menu
' items act on the selected node according to its numeric Tag. The Update*Nodes helpers rebuild
' fixed branches of treeExplorer from MyModel's collections. Deletes remove the model item first,
' move the selection to the parent and then rebuild. Data source connections are matched by name
' in three places: MyModel.DatasourceConnections, the first level under treeDatabase's root, and
' the DatabaseConnections list of open connections. OpenDBConnection opens a provider-specific
' connection for a data source, records it in DatabaseConnections and adds Tables and Views
' children under the selected treeDatabase node.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Deployment.Application
Imports System.Security.Cryptography
Imports System.Data.OracleClient
Imports TD.SandDock


Partial Public Class FModeller
    Inherits System.Windows.Forms.Form

    Dim ShuttingDown As Boolean = False
    Public QueryNum As Integer = 0

    Public Sub New()
        Me.Visible = False
        InitializeComponent()
    End Sub

#Region " Click/Double click nodes in treeExplorer "


    ''' <summary>
    ''' Every editor case follows one pattern. The TabbedDocument field is reused unless it is
    ''' Nothing or disposed after its tab was closed. Otherwise a new form is built with TopLevel
    ''' False so it can be hosted as a TabbedDocument under DocMgr. The form is then reloaded from
    ''' MyModel on every selection, so edits made elsewhere show up. There is one tab per kind:
    ''' picking a second dimension reloads the same tab rather than opening another.
    ''' </summary>
    Private Sub treeExplorer_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeExplorer.AfterSelect
        ' With no model loaded nothing opens, and the auto-expand at the end is skipped as well.
        If MyModel Is Nothing Then Exit Sub

        Select Case e.Node.Tag
            ' Model.
            Case NodeTypes.DimModel
                Dim bNewWindow As Boolean = False
                If tdModel Is Nothing Then
                    bNewWindow = True
                Else
                    If tdModel.IsDisposed Then
                        bNewWindow = True
                    End If
                End If
                If bNewWindow = True Then
                    frmModel = New FModel()
                    frmModel.TopLevel = False
                    frmModel.Dock = DockStyle.Fill
                    tdModel = New TabbedDocument(DocMgr, frmModel, "Model")
                    tdModel.TabImage = imgicons.Images(1)
                    tdModel.Open()
                End If
                frmModel.LoadFromModel()
                tdModel.Activate()

                ' Subject Areas.
            Case 15
                Dim bNewWindow As Boolean = False
                If tdSubjectAreas Is Nothing Then
                    bNewWindow = True
                Else
                    If tdSubjectAreas.IsDisposed Then
                        bNewWindow = True
                    End If
                End If
                If bNewWindow = True Then
                    frmSubjectAreas = New FSubjectAreas()
                    frmSubjectAreas.TopLevel = False
                    frmSubjectAreas.Dock = DockStyle.Fill
                    tdSubjectAreas = New TabbedDocument(DocMgr, frmSubjectAreas, "Subject Areas")
                    tdSubjectAreas.TabImage = imgicons.Images(7)
                    tdSubjectAreas.Open()
                End If
                frmSubjectAreas.LoadFromModel()
                ' Rebuilds the subject-area branch after the form has loaded, so the tree lists
                ' the model's current areas.
                UpdateSubjectAreasNodes()
                tdSubjectAreas.Activate()

                ' Subject Area.
            Case 16
                Dim bNewWindow As Boolean = False
                If tdSubjectArea Is Nothing Then
                    bNewWindow = True
                Else
                    If tdSubjectArea.IsDisposed Then
                        bNewWindow = True
                    End If
                End If
                If bNewWindow = True Then
                    frmSubjectArea = New FSubjectArea()
                    frmSubjectArea.TopLevel = False
                    frmSubjectArea.Dock = DockStyle.Fill
                    ' The title passed here only matters for a brand-new tab; TabText is reset
                    ' below on every selection because a reused tab may still show the previously
                    ' selected area.
                    tdSubjectArea = New TabbedDocument(DocMgr, frmSubjectArea, "Subject Area - " & e.Node.Text)
                    tdSubjectArea.TabImage = imgicons.Images(27)
                    tdSubjectArea.Open()
                End If
                ' The node's Name is the key here; UpdateSubjectAreasNodes passes each area's ID
                ' string as the last AddTreeViewNode argument, and the delete handler matches Name
                ' against ID.ToString.
                frmSubjectArea.LoadFromModel(e.Node.Name)
                tdSubjectArea.TabText = "Subject Area - " & e.Node.Text
                tdSubjectArea.Activate()

                ' Dimensions.
            Case 5
                Dim bNewWindow As Boolean = False
                If tdDimensions Is Nothing Then
                    bNewWindow = True
                Else
                    If tdDimensions.IsDisposed Then
                        bNewWindow = True
                    End If
                End If
                If bNewWindow = True Then
                    frmDimensions = New FDimensions()
                    frmDimensions.TopLevel = False
                    frmDimensions.Dock = DockStyle.Fill
                    tdDimensions = New TabbedDocument(DocMgr, frmDimensions, "Dimensions")
                    tdDimensions.TabImage = imgicons.Images(7)
                    tdDimensions.Open()
                End If
                frmDimensions.LoadFromModel()
                tdDimensions.Activate()
                UpdateDimensionNodes()
                ' Dimension.
            Case 6
                Dim bNewWindow As Boolean = False
                If tdDimension Is Nothing Then
                    bNewWindow = True
                Else
                    If tdDimension.IsDisposed Then
                        bNewWindow = True
                    End If
                End If
                If bNewWindow = True Then
                    frmDimension = New FDimension()
                    frmDimension.TopLevel = False
                    frmDimension.Dock = DockStyle.Fill
                    tdDimension = New TabbedDocument(DocMgr, frmDimension, "Dimension - " & e.Node.Text)
                    tdDimension.TabImage = imgicons.Images(6)
                    tdDimension.Open()
                End If
                frmDimension.LoadFromModel(e.Node.Name)
                tdDimension.TabText = "Dimension - " & e.Node.Text
                tdDimension.Activate()
                ' Attribute nodes are refreshed after LoadFromModel, so they come from the
                ' dimension just loaded.
                frmDimension.UpdateAttributeNodes()
                ' Measure Groups.
            Case 3
                Dim bNewWindow As Boolean = False
                If tdMeasureGroups Is Nothing Then
                    bNewWindow = True
                Else
                    If tdMeasureGroups.IsDisposed Then
                        bNewWindow = True
                    End If
                End If
                If bNewWindow = True Then
                    frmMeasureGroups = New FMeasureGroups()
                    frmMeasureGroups.TopLevel = False
                    frmMeasureGroups.Dock = DockStyle.Fill
                    tdMeasureGroups = New TabbedDocument(DocMgr, frmMeasureGroups, "Measure Groups")
                    tdMeasureGroups.TabImage = imgicons.Images(7)
                    tdMeasureGroups.Open()
                End If
                frmMeasureGroups.LoadFromModel()
                tdMeasureGroups.Activate()
                UpdateMeasureGroupNodes()
                ' Measure Group.
            Case 4
                Dim bNewWindow As Boolean = False
                If tdMeasureGroup Is Nothing Then
                    bNewWindow = True
                Else
                    If tdMeasureGroup.IsDisposed Then
                        bNewWindow = True
                    End If
                End If
                If bNewWindow = True Then
                    frmMeasureGroup = New FMeasureGroup
                    frmMeasureGroup.TopLevel = False
                    frmMeasureGroup.Dock = DockStyle.Fill
                    ' Created with the bare node text; the TabText line below adds the "Measure
                    ' Group - " prefix on every selection.
                    tdMeasureGroup = New TabbedDocument(DocMgr, frmMeasureGroup, e.Node.Text)
                    tdMeasureGroup.TabImage = imgicons.Images(10)
                    tdMeasureGroup.Open()
                End If
                frmMeasureGroup.LoadFromModel(e.Node.Name)
                frmMeasureGroup.UpdateFactNodes()
                tdMeasureGroup.TabText = "Measure Group - " & e.Node.Text
                tdMeasureGroup.Activate()

                ' BUS Matrix.
            Case 2
                Dim bNewWindow As Boolean = False
                If tdMatrix Is Nothing Then
                    bNewWindow = True
                Else
                    If tdMatrix.IsDisposed Then
                        bNewWindow = True
                    End If
                End If
                If bNewWindow = True Then
                    frmMatrix = New FMatrix()
                    frmMatrix.TopLevel = False
                    frmMatrix.Dock = DockStyle.Fill
                    tdMatrix = New TabbedDocument(DocMgr, frmMatrix, "BUS Matrix")
                    tdMatrix.TabImage = imgicons.Images(28)
                    tdMatrix.Open()
                End If
                frmMatrix.LoadFromModel()
                tdMatrix.Activate()
            Case 22


                ' The connection list is rebuilt from MyModel.DatasourceConnections on each
                ' selection; removing index 0 until the count reaches zero clears the old children
                ' first.
                Do While treeExplorer.SelectedNode.Nodes.Count >= 1
                    treeExplorer.SelectedNode.Nodes.Remove(treeExplorer.SelectedNode.Nodes(0))
                Loop

                For i As Integer = 0 To MyModel.DatasourceConnections.Count - 1

                    ' Each connection node gets tag 25 and carries its connection string but no
                    ' ID, because connections are matched by ConnectionName everywhere in this
                    ' class.
                    AddTreeViewNode(treeExplorer.SelectedNode.Nodes, MyModel.DatasourceConnections.Item(i).ConnectionName, 25, MyModel.DatasourceConnections.Item(i).ConnectionString, "")

                Next
                ' The node is expanded here and the handler exits, so the shared auto-expand at
                ' the end is not run twice.
                If My.Settings.AutoExpandNodes = True And e.Node.IsExpanded = False Then e.Node.Expand()
                Exit Sub
            Case 25
                ' Selecting a single connection node opens nothing and, by exiting, never
                ' auto-expands.
                Exit Sub
            Case 7
                ' Children are rebuilt as tag 8 nodes keyed only by measure group name, with no ID
                ' attached.
                Dim cnode As TreeNode = treeExplorer.SelectedNode
                Do While cnode.Nodes.Count >= 1
                    cnode.Nodes.Remove(cnode.Nodes(0))
                Loop
                For i As Integer = 0 To MyModel.MeasureGroups.Count - 1
                    AddTreeViewNode(cnode.Nodes, MyModel.MeasureGroups(i).MeasureGroupName, 8, "", "")
                Next
            Case 8

                Dim bNewWindow As Boolean = False
                If tdDiagram Is Nothing Then
                    bNewWindow = True
                Else
                    If tdDiagram.IsDisposed Then
                        bNewWindow = True
                    End If
                End If
                If bNewWindow = True Then
                    frmDiagram = New FDiagram()
                    frmDiagram.TopLevel = False
                    frmDiagram.Dock = DockStyle.Fill
                    tdDiagram = New TabbedDocument(DocMgr, frmDiagram, e.Node.Text)
                    tdDiagram.TabImage = imgicons.Images(5)
                    tdDiagram.Open()
                End If
                ' Because tag 8 nodes carry no ID, the diagram is loaded by the ID that
                ' GetGUIDFromMeasureGroup finds for the node text.
                frmDiagram.LoadFromModel(GetGUIDFromMeasureGroup(e.Node.Text))
                tdDiagram.TabText = "Diagram - " & e.Node.Text
                tdDiagram.Activate()

        End Select
        ' Shared auto-expand for every case that did not exit early; BeforeCollapse switches the
        ' setting off so that this line does not undo a collapse.
        If My.Settings.AutoExpandNodes = True And e.Node.IsExpanded = False Then e.Node.Expand()

    End Sub


    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        Dim frm As New FOptions()
        ' ShowDialog does not dispose the form when it closes, so it is disposed explicitly on the
        ' next line.
        frm.ShowDialog()
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' Collapsing a node that is not selected makes it the selection, which raises AfterSelect.
    ''' That handler ends by expanding the node when AutoExpandNodes is on, which would undo the
    ''' collapse. The setting is therefore saved to TempAutoExpandStatus and switched off before the
    ''' selection changes.
    ''' </summary>
    Private Sub treeExplorer_BeforeCollapse(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles treeExplorer.BeforeCollapse
        TempAutoExpandStatus = My.Settings.AutoExpandNodes
        My.Settings.AutoExpandNodes = False
        treeExplorer.SelectedNode = e.Node
    End Sub

    ''' <summary>
    ''' The node is selected on any click, so a right-click menu acts on the node under the cursor.
    ''' The delete and new handlers read the target through SelectedNode.
    ''' </summary>
    Private Sub treeExplorer_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeExplorer.NodeMouseClick
        treeExplorer.SelectedNode = e.Node
        If e.Button = MouseButtons.Right Then


            ' Every item is hidden first, and only those valid for the node's tag are shown again;
            ' a tag not listed below leaves the menu empty.
            NewExplorerTreeMenuItem.Visible = False
            EditExplorerTreeMenuItem.Visible = False
            DeleteExplorerTreeMenuItem.Visible = False
            CloseExplorerMenuItem.Visible = False
            AutoConnectToolStripMenuItem.Visible = False

            Select Case e.Node.Tag
                Case NodeTypes.DimModel
                    CloseExplorerMenuItem.Visible = True
                Case 22
                    NewExplorerTreeMenuItem.Visible = True
                Case 25
                    DeleteExplorerTreeMenuItem.Visible = True
                    AutoConnectToolStripMenuItem.Visible = True
                    EditExplorerTreeMenuItem.Visible = True
                    ' The AutoConnect check mark mirrors the model entry whose name matches the
                    ' node text. With duplicate names the last match wins; with no match the check
                    ' keeps its previous state.
                    Dim Connectionname As String = treeExplorer.SelectedNode.Text
                    For i As Integer = 0 To MyModel.DatasourceConnections.Count - 1
                        If MyModel.DatasourceConnections.Item(i).ConnectionName = Connectionname Then
                            If MyModel.DatasourceConnections.Item(i).AutoConnect = True Then
                                AutoConnectToolStripMenuItem.Checked = True
                            Else
                                AutoConnectToolStripMenuItem.Checked = False
                            End If

                        End If
                    Next

                Case 4
                    DeleteExplorerTreeMenuItem.Visible = True
                Case 6
                    DeleteExplorerTreeMenuItem.Visible = True
                Case 16
                    DeleteExplorerTreeMenuItem.Visible = True
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the measure-group branch, found by position as child index 2 of the first root's
    ''' first child, from MyModel.MeasureGroups. Reordering those top nodes would make this rebuild
    ''' the wrong branch.
    ''' </summary>
    Sub UpdateMeasureGroupNodes()
        Dim cnode As TreeNode = treeExplorer.Nodes(0).Nodes(0).Nodes(2)
        Do While cnode.Nodes.Count >= 1
            cnode.Nodes.Remove(cnode.Nodes(0))
        Loop

        For i As Integer = 0 To MyModel.MeasureGroups.Count - 1

            ' A group without a name gets the placeholder "[New] " (with a trailing space), and
            ' the model is marked changed because this writes to the model itself.
            If MyModel.MeasureGroups(i).MeasureGroupName Is Nothing Then
                MyModel.ModelChanged = True
                MyModel.MeasureGroups(i).MeasureGroupName = "[New] "
            End If
            ' The ID string is passed so the delete handler can match the node back to this group
            ' even after a rename.
            AddTreeViewNode(cnode.Nodes, MyModel.MeasureGroups(i).MeasureGroupName, 4, "", MyModel.MeasureGroups(i).ID.ToString)
        Next
        If My.Settings.AutoExpandNodes = True Then
            cnode.Expand()
        End If
    End Sub

    Sub UpdateSubjectAreasNodes()
        ' Same rebuild as UpdateMeasureGroupNodes, for subject areas at child index 0 of the same
        ' parent.
        Dim cnode As TreeNode = treeExplorer.Nodes(0).Nodes(0).Nodes(0)
        Do While cnode.Nodes.Count >= 1
            cnode.Nodes.Remove(cnode.Nodes(0))
        Loop

        For i As Integer = 0 To MyModel.SubjectAreas.Count - 1

            If MyModel.SubjectAreas(i).SubjectAreaName Is Nothing Then
                MyModel.SubjectAreas(i).SubjectAreaName = "[New] "
                MyModel.ModelChanged = True
            End If
            AddTreeViewNode(cnode.Nodes, MyModel.SubjectAreas(i).SubjectAreaName, 16, "", MyModel.SubjectAreas(i).ID.ToString)
        Next
        If My.Settings.AutoExpandNodes = True Then
            cnode.Expand()
        End If
    End Sub


    Sub UpdateDimensionNodes()
        ' Same rebuild for dimensions, at child index 3 of the same parent.
        Dim cnode As TreeNode = treeExplorer.Nodes(0).Nodes(0).Nodes(3)
        Do While cnode.Nodes.Count >= 1
            cnode.Nodes.Remove(cnode.Nodes(0))
        Loop

        For i As Integer = 0 To MyModel.Dimensions.Count - 1

            If MyModel.Dimensions(i).DimensionName Is Nothing Then
                MyModel.Dimensions(i).DimensionName = "[New] "
                MyModel.ModelChanged = True
            End If
            AddTreeViewNode(cnode.Nodes, MyModel.Dimensions(i).DimensionName, 6, "", MyModel.Dimensions(i).ID.ToString)
        Next
        If My.Settings.AutoExpandNodes = True Then
            cnode.Expand()
        End If
    End Sub

    ''' <summary>
    ''' After a dimension is deleted, rebuilds every measure group's usages from the bus matrix,
    ''' loaded anew without the deleted dimension's column, whether or not its tab is open.
    ''' </summary>
    Sub UpdateDimensionUsages()
        ' A form created here is given no TabbedDocument, so it stays off screen and only serves
        ' the recalculation.
        If frmMatrix Is Nothing OrElse frmMatrix.IsDisposed Then frmMatrix = New FMatrix With {.TopLevel = False}
        frmMatrix.LoadFromModel()
        frmMatrix.UpdateDimensionUsages()
    End Sub

    Sub UpdateDatasourceNodes()
        ' Rebuilds the data-source branch at child index 5. Unlike the other rebuilds, it marks
        ' the model changed on every call, since its callers here run it after a connection is
        ' added or deleted.
        Dim cnode As TreeNode = treeExplorer.Nodes(0).Nodes(0).Nodes(5)
        Do While cnode.Nodes.Count >= 1
            cnode.Nodes.Remove(cnode.Nodes(0))
        Loop
        MyModel.ModelChanged = True
        For i As Integer = 0 To MyModel.DatasourceConnections.Count - 1

            If MyModel.DatasourceConnections.Item(i).ConnectionName Is Nothing Then
                MyModel.DatasourceConnections.Item(i).ConnectionName = "[New] "
            End If
            AddTreeViewNode(cnode.Nodes, MyModel.DatasourceConnections.Item(i).ConnectionName, 25, MyModel.DatasourceConnections.Item(i).ConnectionString, "")
        Next
        If My.Settings.AutoExpandNodes = True Then
            cnode.Expand()
        End If


    End Sub

    ''' <summary>
    ''' Each case removes only the first model item that matches and then selects the parent before
    ''' rebuilding. The parent is selected first because the rebuild deletes the selected node, and
    ''' setting the selection raises AfterSelect for the parent's tag.
    ''' </summary>
    Private Sub DeleteExplorerTreeMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteExplorerTreeMenuItem.Click

        MyModel.ModelChanged = True

        Select Case treeExplorer.SelectedNode.Tag
            Case 25
                ' Connections are matched by name, so the same text is also used below to find the
                ' treeDatabase node and the open connection.
                Dim Connectionname As String = treeExplorer.SelectedNode.Text
                For x As Integer = 0 To MyModel.DatasourceConnections.Count - 1
                    If MyModel.DatasourceConnections.Item(x).ConnectionName = Connectionname Then
                        MyModel.DatasourceConnections.RemoveAt(x)
                        ' Exit For is needed because the loop bound was fixed before RemoveAt;
                        ' continuing would index past the end of the shortened list.
                        Exit For
                    End If
                Next
                treeExplorer.SelectedNode = treeExplorer.SelectedNode.Parent
                UpdateDatasourceNodes()
                ' This also drops the connection, matched by name, from the database tree, and closes
                ' it and drops it from the list of open connections.
                For x As Integer = 0 To treeDatabase.Nodes(0).Nodes.Count - 1
                    If treeDatabase.Nodes(0).Nodes(x).Text = Connectionname Then
                        treeDatabase.Nodes(0).Nodes.RemoveAt(x)
                        Exit For
                    End If
                Next
                For x As Integer = 0 To DatabaseConnections.Count - 1
                    If DatabaseConnections(x).ConnectionName = Connectionname Then
                        ' The open connection is closed before its entry is dropped, so it is not
                        ' left open once nothing refers to it.
                        DatabaseConnections(x).Connection.Close()
                        DatabaseConnections.RemoveAt(x)
                        Exit For
                    End If
                Next
            Case 6
                ' Dimension, measure-group and subject-area nodes are matched by Name against each
                ' item's ID string, so renamed items are still found.
                Dim dID As String = treeExplorer.SelectedNode.Name
                For x As Integer = 0 To MyModel.Dimensions.Count - 1
                    If MyModel.Dimensions(x).ID.ToString = dID Then
                        MyModel.Dimensions.RemoveAt(x)
                        Exit For
                    End If
                Next
                treeExplorer.SelectedNode = treeExplorer.SelectedNode.Parent
                UpdateDimensionNodes()
                ' Usages are rebuilt only after the dimension is gone from MyModel.Dimensions, so
                ' the bus matrix reloads without its column.
                UpdateDimensionUsages()
            Case 4
                Dim mgid As String = treeExplorer.SelectedNode.Name
                For x As Integer = 0 To MyModel.MeasureGroups.Count - 1
                    If MyModel.MeasureGroups(x).ID.ToString = mgid Then
                        MyModel.MeasureGroups.RemoveAt(x)
                        Exit For
                    End If
                Next
                treeExplorer.SelectedNode = treeExplorer.SelectedNode.Parent
                UpdateMeasureGroupNodes()
            Case 16
                Dim mgid As String = treeExplorer.SelectedNode.Name
                For x As Integer = 0 To MyModel.SubjectAreas.Count - 1
                    If MyModel.SubjectAreas(x).ID.ToString = mgid Then
                        MyModel.SubjectAreas.RemoveAt(x)
                        Exit For
                    End If
                Next
                treeExplorer.SelectedNode = treeExplorer.SelectedNode.Parent
                UpdateSubjectAreasNodes()
        End Select
    End Sub


    ''' <summary>
    ''' Only the data-source list node (tag 22) offers New. The tree is rebuilt from MyModel only
    ''' when the dialog returns OK, so a cancelled dialog leaves the tree as it was, and the new
    ''' entry appears only if the dialog added it to the model.
    ''' </summary>
    Private Sub NewExplorerTreeMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewExplorerTreeMenuItem.Click
        Dim frm As FDatasource
        Select Case treeExplorer.SelectedNode.Tag
            Case 22
                frm = New FDatasource
                frm.ShowDialog()
                If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                    UpdateDatasourceNodes()
                End If
                frm.Dispose()
        End Select
    End Sub

    Private Sub DataConnectionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataConnectionsToolStripMenuItem.Click
    End Sub
    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
        ' The menu item's check state drives the status bar's visibility directly.
        StatusStrip.Visible = StatusBarToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' Returns the index of the first DatabaseConnections entry whose name equals Connectionname,
    ''' or -1 when none does; it searches the open-connection list, not a tree.
    ''' </summary>
    Private Function GetDatabaseConnectionIndexFromTree(ByVal Connectionname As String) As Integer
        For i As Integer = 0 To DatabaseConnections.Count - 1
            If DatabaseConnections(i).ConnectionName = Connectionname Then Return i
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Searches only the first level under treeDatabase's root, by node text, and returns Nothing
    ''' when no node has that name.
    ''' </summary>
    Function GetDatabaseConnectionNodeFromTree(ByVal Connectionname As String) As TreeNode
        For i As Integer = 0 To treeDatabase.Nodes(0).Nodes.Count - 1
            If treeDatabase.Nodes(0).Nodes(i).Text = Connectionname Then Return treeDatabase.Nodes(0).Nodes(i)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the index of the first model data source named DataSourceName, or -1;
    ''' OpenDBConnection uses it to find the settings for a tree node.
    ''' </summary>
    Private Function GetModelDataSourceIndex(ByVal DataSourceName As String) As Integer
        For i As Integer = 0 To MyModel.DatasourceConnections.Count - 1
            If MyModel.DatasourceConnections.Item(i).ConnectionName = DataSourceName Then Return i
        Next
        Return -1

    End Function

    ''' <summary>
    ''' Performs the same search as GetDatabaseConnectionIndexFromTree but compares through ToString
    ''' on both sides, returning -1 when nothing matches.
    ''' </summary>
    Function GetDatabaseConnectionIndexFromDatabaseConnections(ByVal ConnName As String) As Integer
        For i As Integer = 0 To DatabaseConnections.Count - 1
            If DatabaseConnections.Item(i).ConnectionName.ToString = ConnName.ToString Then Return i
        Next
        Return -1

    End Function

    ''' <summary>
    ''' Returns the index of the first direct child whose text equals NodeString, or -1. Only one
    ''' level is searched, and Node is passed ByRef but never reassigned.
    ''' </summary>
    Private Function FindChildIndexInNodes(ByRef Node As TreeNode, ByVal NodeString As String) As Integer
        For i As Integer = 0 To Node.Nodes.Count - 1
            If Node.Nodes(i).Text = NodeString Then Return i
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Opens a live connection for the data source named by node.Text and registers it. The
    ''' provider class is chosen from the model's ConnectionType, and DBObject is typed Object so
    ''' the same late-bound ConnectionString and Open calls serve all four classes. The tree changes
    ''' below act on treeDatabase.SelectedNode rather than on node, so callers must have that node
    ''' selected.
    ''' </summary>
    Public Function OpenDBConnection(ByVal node As TreeNode) As Boolean
        Me.Cursor = Cursors.WaitCursor

        Dim ConnStr As String
        Dim ConnName As String
        Dim DBObject As Object
        Dim OpenDBObject As DatabaseConnection

        Dim DSIndex As Integer = GetModelDataSourceIndex(node.Text)

        ' A ConnectionType outside the listed cases leaves DBObject a plain Object. The late-bound
        ' ConnectionString assignment then throws inside the Try below, and the user sees the
        ' message box.
        DBObject = New Object
        Select Case MyModel.DatasourceConnections.Item(DSIndex).ConnectionType
            Case ConnectionType.SqlClient

                DBObject = New SqlConnection
            Case ConnectionType.OracleClient

                DBObject = New OracleConnection
            ' Both OLE DB kinds share OleDbConnection and the three ODBC kinds share
            ' OdbcConnection; which provider or driver is used comes from the connection string.
            Case ConnectionType.SqlServerOleDb, ConnectionType.OracleOleDb
                DBObject = New OleDbConnection

            Case ConnectionType.SqlServerOdbc, ConnectionType.OracleOdbc, ConnectionType.JetOdbc

                DBObject = New System.Data.Odbc.OdbcConnection
        End Select

        ConnName = MyModel.DatasourceConnections.Item(DSIndex).ConnectionName
        ConnStr = MyModel.DatasourceConnections.Item(DSIndex).ConnectionString
        Try
            With DBObject
                .ConnectionString = ConnStr
                .Open()
            End With
        Catch ex As Exception
            ' On failure nothing is added to DatabaseConnections or to the tree, and the cursor is
            ' restored before returning False, so a later attempt starts clean.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Unable to open connection to datasource: " & MyModel.DatasourceConnections.Item(DSIndex).ConnectionName)
            Me.Cursor = Cursors.Default
            Return False
        End Try
        ' The entry is recorded only after Open succeeds, so DatabaseConnections holds opened
        ' connections that the delete handler can later close by name.
        OpenDBObject = New DatabaseConnection
        OpenDBObject.ConnectionString = DBObject.ConnectionString
        OpenDBObject.Connection = DBObject
        OpenDBObject.ConnectionName = ConnName
        OpenDBObject.ConnectionType = MyModel.DatasourceConnections.Item(DSIndex).ConnectionType
        OpenDBObject.Database = MyModel.DatasourceConnections.Item(DSIndex).DatabaseName
        DatabaseConnections.Add(OpenDBObject)

        ' The selected treeDatabase node changes only after the connection is registered. Its
        ' images and tag are switched, and it gains Tables and Views children typed by NodeType.
        treeDatabase.SelectedNode.SelectedImageIndex = 2
        treeDatabase.SelectedNode.ImageIndex = 2
        treeDatabase.SelectedNode.Tag = 24
        Try
            AddTreeViewNode(treeDatabase.SelectedNode.Nodes, "Tables", NodeType.Database, "", "")
            AddTreeViewNode(treeDatabase.SelectedNode.Nodes, "Views", NodeType.DatabaseViews, "", "")
        Catch ex As Exception
            ' The exception text and the privileges hint are joined with a carriage return, and
            ' the cursor is restored on this path as well.
            MsgBox(ex.Message & Chr(13) & "Problem enumerating objects in Database. Please check you have sufficient security privileges to access these database objects.")
            Me.Cursor = Cursors.Default
            OpenDBConnection = False
        End Try
        OpenDBConnection = True
        Me.Cursor = Cursors.Default
    End Function


#End Region

End Class
