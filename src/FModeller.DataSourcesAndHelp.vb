' Handles the main form's database tree, help menu, report and query-tab events. Clicking a
' database tree node decides from its Tag whether Connect or Disconnect is offered.
' Double-clicking a Tag 50 node opens it through OpenDBConnection. The two disconnect handlers
' close and remove the matching DatabaseConnections entry and put the node back to Tag 50.
' Data-source creation and edits go through the FDatasource dialog, and the tree is rebuilt by
' UpdateDatasourceNodes only when that dialog returns OK. NewQuery and LoadChangesRTF host their
' content as tabbed documents under DocMgr.
Imports System.Data.OracleClient
Imports TD.SandDock

Partial Public Class FModeller
    Inherits System.Windows.Forms.Form


    Private Sub treeDatabase_BeforeCollapse(ByVal source As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles treeDatabase.BeforeCollapse
        ' Makes the collapsing node the selection so SelectedNode, which the other handlers read,
        ' points at it.
        treeDatabase.SelectedNode = e.Node

    End Sub

    Private Sub treeDatabase_BeforeExpand(ByVal source As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles treeDatabase.BeforeExpand

    End Sub


    Private Sub treeDatabase_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles treeDatabase.ItemDrag
        ' ItemDrag on a TreeView supplies the TreeNode itself, so a drop target receives the node
        ' object as copy data.
        Me.DoDragDrop(e.Item, DragDropEffects.Copy)
    End Sub

    Private Sub treeDatabase_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeDatabase.NodeMouseClick
        ' The node is selected first because the Connect, Disconnect and Edit handlers all act on
        ' treeDatabase.SelectedNode, not on the clicked node.
        treeDatabase.SelectedNode = e.Node

        ' Everything is hidden and disabled first, so a node whose Tag is neither 24 nor 50 offers
        ' neither command.
        ConnectToolStripMenuItem.Visible = False
        DisconnectToolStripMenuItem.Visible = False
        tsbConnect.Enabled = False
        tsbDisconnect.Enabled = False


        ' Tag is an Object compared by late-bound conversion; a node tagged 24 shows only
        ' Disconnect, and one tagged 50 shows only Connect.
        Select Case e.Node.Tag
            Case 24
                DisconnectToolStripMenuItem.Visible = True
                tsbDisconnect.Enabled = True


            Case 50
                ConnectToolStripMenuItem.Visible = True
                tsbConnect.Enabled = True
        End Select

    End Sub

    Private Sub CloseExplorerMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseExplorerMenuItem.Click
        CloseModel(True)

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' FAboutBox is the default form instance and keeps its state between showings, so the OK
        ' button is made visible again before each modal display.
        FAboutBox.OKButton.Visible = True

        FAboutBox.ShowDialog()

    End Sub


    Private Sub GenerateReportMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateReportMenuItem.Click

        ' Each request builds a fresh report dialog and disposes it after ShowDialog returns,
        ' because a form shown modally is hidden, not disposed, when it closes.
        Dim GR As New FGenerateReport
        GR.ShowDialog()
        GR.Dispose()
        GR = Nothing
    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrint.Click
        Dim GR As New FGenerateReport
        GR.ShowDialog()
        GR.Dispose()
        GR = Nothing
    End Sub

    Private Sub DisconnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisconnectToolStripMenuItem.Click
        ' The connection is found by the selected node's text, so that text must match the name
        ' the lookup uses. The connection is closed before its entry is removed, so no open
        ' connection is left without a list entry.
        Dim idx As Integer = GetDatabaseConnectionIndexFromTree(treeDatabase.SelectedNode.Text)
        DatabaseConnections(idx).Connection.Close()
        DatabaseConnections.RemoveAt(idx)
        ' Clearing the children and setting image 23 and Tag 50 returns the node to the state
        ' NodeMouseClick treats as connectable, so the next click offers Connect.
        treeDatabase.SelectedNode.Nodes.Clear()
        treeDatabase.SelectedNode.ImageIndex = 23
        treeDatabase.SelectedNode.SelectedImageIndex = 23
        treeDatabase.SelectedNode.Tag = 50
        tsbConnect.Enabled = True
        tsbDisconnect.Enabled = False
        tsbNewQueryFromDB.Enabled = False

    End Sub

    Private Sub ConnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToolStripMenuItem.Click


        ' The result of OpenDBConnection is not used here, so the toolbar buttons stay as they are
        ' until the next node click resets them.
        OpenDBConnection(treeDatabase.SelectedNode)
    End Sub


    Private Sub LoadChangesRTF()
        ' Changelog.rtf is loaded from the startup folder. LoadFile throws if the file is missing
        ' or is not RTF, and nothing in this method catches it.
        Dim RichTextBox1 = New RichTextBox()
        RichTextBox1.Multiline = True

        RichTextBox1.Dock = DockStyle.Fill

        RichTextBox1.LoadFile(Application.StartupPath & "\Changelog.rtf", RichTextBoxStreamType.RichText)
        ' Each call opens another What's New tab in DocMgr, with a new text box as its content.
        Dim documentWindow As DockControl = New TabbedDocument(DocMgr, RichTextBox1, "What's New")
        documentWindow.Controls.Add(RichTextBox1)
        documentWindow.Open()


    End Sub
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click


        LoadChangesRTF()
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ' Process.Start passes the string to the shell, which opens it with the system's default
        ' handler.
        Process.Start("www.producthome.example")
    End Sub

    Private Sub HelpMenuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenuContents.Click
        Help.ShowHelp(Me, "help/DModeller.chm")
    End Sub

    Private Sub HelpMenuIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenuIndex.Click
        Help.ShowHelpIndex(Me, "help/DModeller.chm")
    End Sub

    Private Sub HelpMenuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenuSearch.Click
    End Sub

    Private Sub docDataSources_Closing(ByVal sender As Object, ByVal e As DockControlClosingEventArgs) Handles docDataSources.Closing
    End Sub

    Private Sub tsbHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHelp.Click
        Help.ShowHelp(Me, "help/DModeller.chm")
    End Sub


    ''' <summary>
    ''' The query form is made non-top-level because WinForms refuses to place a top-level form
    ''' inside another control.
    ''' </summary>
    Private Sub NewQuery()


        Dim FNewQuery As New FQuery
        FNewQuery.TopLevel = False
        FNewQuery.Dock = DockStyle.Fill
        ' QueryNum only grows, so tabs are titled New Query 1, New Query 2 and so on, and closing
        ' a tab never frees its number.
        QueryNum += 1
        Dim documentWindow As DockControl = New TabbedDocument(DocMgr, FNewQuery, "New Query " & QueryNum)

        ' Every query tab gets icon 29 and the Name Query, so Name does not distinguish one query
        ' tab from another.
        documentWindow.TabImage = imgicons.Images(29)
        documentWindow.Name = "Query"
        documentWindow.AllowClose = True
        documentWindow.AllowCollapse = True
        documentWindow.Open()

    End Sub

    ''' <summary>
    ''' The menu item and toolbar button both route here, and tsbNewQueryFromDB reaches the same
    ''' parameterless NewQuery, so all three open the same blank query tab.
    ''' </summary>
    Private Sub NewQuery(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewQueryToolStripMenuItem.Click, tsbNewQuery.Click
        NewQuery()
    End Sub

    Private Sub tsbDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDisconnect.Click

        ' These are the same steps as DisconnectToolStripMenuItem_Click, so a change to one has to
        ' be mirrored in the other.
        Dim idx As Integer = GetDatabaseConnectionIndexFromTree(treeDatabase.SelectedNode.Text)
        DatabaseConnections(idx).Connection.Close()
        DatabaseConnections.RemoveAt(idx)
        treeDatabase.SelectedNode.Nodes.Clear()
        treeDatabase.SelectedNode.ImageIndex = 23
        treeDatabase.SelectedNode.SelectedImageIndex = 23
        treeDatabase.SelectedNode.Tag = 50
        tsbConnect.Enabled = True
        tsbDisconnect.Enabled = False
        tsbNewQueryFromDB.Enabled = False
    End Sub

    Private Sub tsbConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbConnect.Click
        ' With no node selected there is nothing to connect, so the click does nothing.
        If treeDatabase.SelectedNode Is Nothing Then Exit Sub


        ' Only Tag 50 nodes are connected, and the buttons change only when the connection opens.
        ' For any other node this only resynchronises the button states.
        If treeDatabase.SelectedNode.Tag = 50 Then

            ' On a failed open, the buttons keep whatever state they had.
            If Not OpenDBConnection(treeDatabase.SelectedNode) Then Exit Sub
            tsbConnect.Enabled = False
            tsbDisconnect.Enabled = True
            tsbNewQueryFromDB.Enabled = True
        Else
            tsbConnect.Enabled = True
            tsbDisconnect.Enabled = False
            tsbNewQueryFromDB.Enabled = False

        End If
    End Sub

    Private Sub treeDatabase_NodeMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeDatabase.NodeMouseDoubleClick
        ' Selecting first keeps SelectedNode in step with the double-clicked node for the handlers
        ' that read it.
        treeDatabase.SelectedNode = e.Node

        ' The context-menu items are hidden here, but the toolbar buttons change only after a
        ' successful open. A node with any other Tag leaves them untouched.
        ConnectToolStripMenuItem.Visible = False
        DisconnectToolStripMenuItem.Visible = False


        Select Case e.Node.Tag
            Case 50
                If OpenDBConnection(e.Node) = True Then

                    tsbConnect.Enabled = False
                    tsbDisconnect.Enabled = True
                    tsbNewQueryFromDB.Enabled = True
                End If

        End Select

    End Sub


    Private Sub tsbNewConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNewConnection.Click
        ' The data sources listed here are read from MyModel.DatasourceConnections, so creation is
        ' refused with a message while MyModel is Nothing.
        If MyModel Is Nothing Then
            MsgBox("You need to have an open model before you are able to create and connect to new data sources.", vbInformation, "Model required")
            Exit Sub
        End If

        Dim DS As New FDatasource
        DS.ShowDialog()

        ' The tree is rebuilt only on OK, but the dialog is disposed either way.
        If DS.DialogResult = Windows.Forms.DialogResult.OK Then
            UpdateDatasourceNodes()
        End If
        DS.Dispose()

    End Sub

    Private Sub tsbNewQueryFromDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNewQueryFromDB.Click
        NewQuery()
    End Sub


    Private Sub AutoConnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoConnectToolStripMenuItem.Click

        ' The name comes from the explorer tree, not the database tree. Exit For means only the
        ' first data source with that name is updated.
        Dim txt As String = treeExplorer.SelectedNode.Text
        For i As Integer = 0 To MyModel.DatasourceConnections.Count - 1
            If MyModel.DatasourceConnections(i).ConnectionName = txt Then

                ' The checkbox state is copied as is, so unticking turns AutoConnect off but
                ' leaves an already open connection open.
                MyModel.DatasourceConnections(i).AutoConnect = AutoConnectToolStripMenuItem.Checked
                ' Ticking connects a source that is not connected yet; assumes data source i is child i
                ' of the first database tree node, so both lists must stay in the same order.
                If AutoConnectToolStripMenuItem.Checked AndAlso treeDatabase.Nodes(0).Nodes(i).Tag = 50 Then
                    ' The index-based node is selected, but OpenDBConnection receives the node
                    ' found by name, so both must resolve to the same node.
                    treeDatabase.SelectedNode = treeDatabase.Nodes(0).Nodes(i)
                    OpenDBConnection(GetDatabaseConnectionNodeFromTree(MyModel.DatasourceConnections(i).ConnectionName))
                End If

                Exit For
            End If
        Next

    End Sub

    Private Sub EditExplorerTreeMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditExplorerTreeMenuItem.Click

        ' Only Tag 25 explorer nodes are editable; any other Tag does nothing.
        Select Case treeExplorer.SelectedNode.Tag
            Case 25
                Dim FDS As New FDatasource
                Dim txt As String = treeExplorer.SelectedNode.Text
                ' If no data source has the node's name, EditConnection is never called, yet the
                ' dialog still opens.
                For i As Integer = 0 To MyModel.DatasourceConnections.Count - 1
                    If MyModel.DatasourceConnections(i).ConnectionName = txt Then
                        FDS.EditConnection(MyModel.DatasourceConnections(i), i)
                        Exit For
                    End If
                Next
                FDS.ShowDialog()
                If FDS.DialogResult = Windows.Forms.DialogResult.OK Then
                    UpdateDatasourceNodes()
                End If

        End Select

    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        ' Tag 24 and Tag 50 nodes are both editable. The lookup is by node text, as in the
        ' explorer tree version above.
        Select Case treeDatabase.SelectedNode.Tag
            Case 24, 50
                Dim FDS As New FDatasource
                Dim txt As String = treeDatabase.SelectedNode.Text
                For i As Integer = 0 To MyModel.DatasourceConnections.Count - 1
                    If MyModel.DatasourceConnections(i).ConnectionName = txt Then
                        FDS.EditConnection(MyModel.DatasourceConnections(i), i)
                        Exit For
                    End If
                Next
                FDS.ShowDialog()
                If FDS.DialogResult = Windows.Forms.DialogResult.OK Then
                    UpdateDatasourceNodes()
                End If

        End Select
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        ' FRegister is the default form instance, so the proxy checkbox is cleared before each
        ' showing rather than keeping its last value.
        FRegister.chkProxy.Checked = False

        FRegister.ShowDialog()

    End Sub

End Class
