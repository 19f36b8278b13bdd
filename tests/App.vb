Imports DModeller

''' <summary>
''' Starts and restarts the program's main window on the UI thread, as the program's start does.
''' </summary>
Friend Module App
    Private current As FModeller

    Public ReadOnly Property Settings As DModeller.My.MySettings
        Get
            Return DModeller.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' Closes the open main window, with no model so that nothing prompts, and shows the program's
    ''' main form anew. The version seen last is set to this one unless a test wants a first run.
    ''' </summary>
    Public Function Restart(Optional ByVal firstRun As Boolean = False) As FModeller
        If current IsNot Nothing AndAlso Not current.IsDisposed Then
            MGlobals.MyModel = Nothing
            current.Close()
        End If
        MGlobals.DatabaseConnections.Clear()
        Settings.LastVersionRun = If(firstRun, "", DModeller.My.MyProject.Application.Info.Version.ToString)
        current = DModeller.My.MyProject.Forms.FModeller
        current.Show()
        Return current
    End Function

    ''' <summary>
    ''' A new folder for the model files of one test, in the home folder that the test command makes.
    ''' </summary>
    Public Function NewFolder() As String
        Dim folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "models", Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Makes a new model through the toolbar's New, answering the wizard and its file dialog.
    ''' </summary>
    Public Sub NewModel(ByVal f As FModeller, ByVal name As String, ByVal path As String)
        UI.Answer(Sub(d)
                      CType(d, FNewWizard).txtName.Text = name
                      UI.Click(d, "OK")
                  End Sub, UI.ChooseFile(path))
        f.tsbNew.PerformClick()
    End Sub

    ''' <summary>
    ''' Selects the explorer node at the path of texts below "Models", as a click does.
    ''' </summary>
    Public Function SelectNode(ByVal f As FModeller, ByVal ParamArray texts() As String) As TreeNode
        Dim node As TreeNode = f.treeExplorer.Nodes(0)
        For Each t As String In texts
            node = node.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = t)
        Next
        f.treeExplorer.SelectedNode = node
        Return node
    End Function

    ''' <summary>
    ''' The form hosted by the selected document tab.
    ''' </summary>
    Public Function ActiveEditor(ByVal f As FModeller) As Form
        Return CType(f.DocMgr.ActiveTabbedDocument.Controls(0), Form)
    End Function

    Public Function Documents(ByVal f As FModeller) As List(Of String)
        Dim names As New List(Of String)
        For Each d As TD.SandDock.DockControl In f.DocMgr.GetDockControls(TD.SandDock.DockSituation.Document)
            names.Add(d.TabText)
        Next
        Return names
    End Function
End Module

''' <summary>
''' Raises a control's events through its own protected On... methods, as Windows Forms does for
''' a key press or a drop.
''' </summary>
Friend Module Raise
    Public Sub [Event](ByVal target As Control, ByVal method As String, ByVal args As EventArgs)
        Dim m As Reflection.MethodInfo = target.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public, Nothing, {args.GetType()}, Nothing)
        m.Invoke(target, {args})
    End Sub

    Public Sub KeyDown(ByVal target As Control, ByVal key As Keys)
        [Event](target, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    ''' <summary>
    ''' Drops a tree node on the grid's last row, the new-row line.
    ''' </summary>
    Public Sub DropOnLastRow(ByVal grid As DataGridView, ByVal node As TreeNode)
        Dim r As Drawing.Rectangle = grid.GetCellDisplayRectangle(1, grid.RowCount - 1, False)
        Dim p As Drawing.Point = grid.PointToScreen(New Drawing.Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))
        [Event](grid, "OnDragDrop", New DragEventArgs(New DataObject(node), 0, p.X, p.Y, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    ''' <summary>
    ''' A table node of the database tree, tag 26, whose child nodes are its loaded columns.
    ''' </summary>
    Public Function TableNode(ByVal f As DModeller.FModeller, ByVal name As String, ByVal ParamArray columns() As String) As TreeNode
        Dim holder As New TreeNode()
        Dim table As TreeNode = f.AddTreeViewNode(holder.Nodes, name, DModeller.MGlobals.NodeType.DatabaseTable, "", "")
        For Each c As String In columns
            f.AddTreeViewNode(table.Nodes, c, DModeller.MGlobals.NodeType.DatabaseColumn, "(int, null)", "Shop.main." & name & "." & c)
        Next
        Return table
    End Function
End Module
