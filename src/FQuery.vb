' Runs the SQL typed into a syntax-highlighted editor against a data source picked from a
' dropdown, on a BackgroundWorker, and shows each result table in its own read-only grid tab.
' Execute checks the buttons, the worker and the data source, then starts a new worker whose
' DoWork fills a fresh DataSet through the chosen connection's ExecuteQuery. RunWorkerCompleted
' builds the tabs, appends the messages, shows the elapsed time and restores the buttons. The
' dataset, messages, status flag and stopwatch are shared between those two handlers, and a
' sequence number plus a worker-identity check stop an abandoned run from overwriting a newer one.
Imports ICSharpCode
Imports ICSharpCode.TextEditor
Imports ICSharpCode.TextEditor.Document
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports System.Data.OracleClient
Imports TD.SandDock
Public Class FQuery
    ''' <summary>
    ''' Execute clears this and DoWork sets it True only when the query succeeded and no newer run
    ''' had started; RunWorkerCompleted builds result tabs only while it is True.
    ''' </summary>
    Dim QueryResultStatus As Boolean
    Dim myDataSet As New DataSet 'dataset to hold the query results
    Dim sMessages As String
    Dim MyStopWatch As Stopwatch = New Stopwatch
    ''' <summary>
    ''' DoWork increments this at each start, and a run compares its own captured copy with it
    ''' afterwards to learn whether another run began in the meantime.
    ''' </summary>
    Dim QuerySequenceNumber As Integer = 0
    ''' <summary>
    ''' Empty until the first save, when the window title is proposed; after a save it keeps the
    ''' chosen path, so the next save dialog proposes that file again.
    ''' </summary>
    Dim QueryFileName As String

    Private Structure POINTAPI
        Dim X As Integer
        Dim Y As Integer
    End Structure

    Private Declare Function SendMessageLong Lib "user32" _
    Alias "SendMessageA" _
    (ByVal hWnd As IntPtr, ByVal wMsg As Integer, _
    ByVal wParam As Integer, ByVal lParam As Integer) _
    As Long
    Const EM_CHARFROMPOS = &HD7  ' Determines which character is closest to a specified point in the client area of an edit control.
    ''' <summary>
    ''' Packs the client X into the low 16 bits and Y into the high 16 bits of lParam, so point (10,
    ''' 3) becomes 10 + 3 * 65536 = 196618, and keeps only the low 16 bits of the reply as the
    ''' character index.
    ''' </summary>
    Function TextBoxCursorPos(ByVal txt As TextEditorControl, ByVal X As Single, _
                                  ByVal Y As Single) As Long
        ' Coming from a drag/drop or mouse move event, the screen coordinates
        ' must be passed as a point.
        ' Convert to client coordinates for EM_CHARFROMPOS.
        Dim pt As New Point(X, Y)
        Dim ptc As Point = txtQuery.PointToClient(pt)
        ' Send the message.
        Dim iResult As Long = SendMessageLong(txt.Handle, EM_CHARFROMPOS, _
                                              0, ptc.X + ptc.Y * 65536) And 65535
        Return iResult
    End Function
    Private Sub tsbExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExecute.Click
        Execute()
    End Sub

    ''' <summary>
    ''' A value of -1 means no connection was found; DoWork uses this index to pick the connection
    ''' from MGlobals.DatabaseConnections.
    ''' </summary>
    Public ConnectionIndex As Integer = -1
    Public Sub Execute()
        SplitQueryResult.Panel2Collapsed = False
        tsbStopQuery.Enabled = True
        tsbExecute.Enabled = False
        tsbDatasource.Enabled = False
        tsbQueryDBRefresh.Enabled = False

        ' Goes from the last tab down to index 1, so each removal leaves the indexes still to be
        ' visited unchanged and the tab at index 0 stays.
        For t = tabQueryResults.TabPages.Count - 1 To 1 Step -1
            tabQueryResults.TabPages.RemoveAt(t)
        Next

        If BackgroundWorker1 IsNot Nothing Then
            ' A worker that Stop cancelled is dropped even if it is still running, so a new query
            ' can start; a busy worker that was not cancelled blocks the run.
            If BackgroundWorker1.CancellationPending Then
                BackgroundWorker1 = Nothing
            ElseIf BackgroundWorker1.IsBusy Then
                Beep()
                lstMessages.Items.Add("You cannot execute a query while another execution is in progress.")
                Exit Sub
            End If
        End If

        If tsbDatasource.Text = "" Then
            Beep()
            lstMessages.Items.Add("Please select a datasource, and connect to it, before attempting to execute a query.")
            tsbStopQuery.Enabled = False
            tsbExecute.Enabled = True
            tsbDatasource.Enabled = True
            tsbQueryDBRefresh.Enabled = True
            Exit Sub
        End If

        ' Resolved from the box for each run, so that the data source chosen last is the one queried.
        ConnectionIndex = FModeller.GetDatabaseConnectionIndexFromDatabaseConnections(tsbDatasource.Text)

        If ConnectionIndex = -1 Then
            Beep()
            lstMessages.Items.Add("Please connect to a valid datasource, before attempting to execute a query.")
            tsbStopQuery.Enabled = False
            tsbExecute.Enabled = True
            tsbDatasource.Enabled = True
            tsbQueryDBRefresh.Enabled = True
            Exit Sub
        End If

        tssProgress.Text = "Executing.."
        QueryStatus.BackColor = System.Drawing.Color.Yellow
        QueryResultStatus = False

        ' Each run gets a new worker, so RunWorkerCompleted can tell the current run from a
        ' stopped one by comparing sender with this field.
        BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        AddHandler BackgroundWorker1.RunWorkerCompleted, AddressOf BackgroundWorker1_RunWorkerCompleted
        AddHandler BackgroundWorker1.DoWork, AddressOf BackgroundWorker1_DoWork
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Climbs Level - 1 steps from the selected node, ending at a level-1 node (a child of a root).
    ''' A node at level 3 climbs 2 steps; at level 0 or 1 the loop does not run and the selected
    ''' node itself is returned.
    ''' </summary>
    Private Function FindParentNode() As TreeNode
        Dim Node As TreeNode = FModeller.treeDatabase.SelectedNode
        For u = 0 To FModeller.treeDatabase.SelectedNode.Level - 2
            Node = Node.Parent
        Next
        Return Node
    End Function

    Private Sub FQuery_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+E and Alt+X both run the query; Load turns on KeyPreview so the form sees these
        ' keys before the editor handles them.
        If e.Control And e.KeyCode = Keys.E Then
            Execute()
        ElseIf e.Alt And e.KeyCode = Keys.X Then
            Execute()
        End If
    End Sub

    Dim ConnectionNode As TreeNode

    Private Sub FQuery_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim myPath As String
        myPath = System.Environment.CurrentDirectory
        Dim s As New FileSyntaxModeProvider(myPath)
        HighlightingManager.Manager.AddSyntaxModeFileProvider(s)
        txtQuery.SetHighlighting("SQL")

        QueryDBRefresh()

        ' The data source node above the selected tree node wins; with nothing selected the first
        ' listed data source is used, if there is one.
        If FModeller.treeDatabase.SelectedNode IsNot Nothing Then
            ConnectionNode = FindParentNode()
            tsbDatasource.Text = ConnectionNode.Text
        Else
            If tsbDatasource.Items.Count > 0 Then
                tsbDatasource.SelectedIndex = 0
            End If
        End If

        Me.KeyPreview = True

        ' The results pane stays hidden until Execute opens it.
        SplitQueryResult.Panel2Collapsed = True
    End Sub

    Private Sub tsbNewQuery_Click(sender As System.Object, e As System.EventArgs) Handles tsbNewQuery.Click
        ' Opens another instance of this form as a docked tab; the shared QueryNum counter gives
        ' each tab a distinct title, such as "New Query 3".
        Dim NewQueryWindow As New DModeller.FQuery
        NewQueryWindow.TopLevel = False
        NewQueryWindow.Dock = DockStyle.Fill
        FModeller.QueryNum += 1
        Dim NewQueryDockWindow As DockControl = New TabbedDocument(FModeller.DocMgr, NewQueryWindow, "New Query " & FModeller.QueryNum)
        NewQueryDockWindow.TabImage = FModeller.imgicons.Images(29)
        NewQueryDockWindow.Name = "Query"
        NewQueryDockWindow.Open()
    End Sub

    Private Sub txtQuery_DragOver(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DragEventArgs) Handles txtQuery.DragOver
        ' Only a dragged TreeNode, or data convertible to one, is accepted, and only as a copy.
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None    ' All others, no drop, and the query is left as it is.
        End If
    End Sub

    Private Sub txtQuery_DragEnter(ByVal sender As Object, _
ByVal e As System.Windows.Forms.DragEventArgs) Handles txtQuery.DragEnter
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None    ' All others, no drop, and the query is left as it is.
        End If
    End Sub

    Private Sub txtQuery_DragDrop(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DragEventArgs) Handles txtQuery.DragDrop
        Dim s1 As String
        Dim s2 As String
        ' Mid is 1-based, so with a character index of 7, s1 takes the first 7 characters and s2
        ' everything from the 8th onward; the fixed text is inserted between them.
        s1 = Mid(txtQuery.Text, 1, TextBoxCursorPos(txtQuery, e.X, e.Y))
        s2 = Mid(txtQuery.Text, TextBoxCursorPos(txtQuery, e.X, e.Y) + 1)
        txtQuery.Text = s1 & "Schmiggle" & s2
        e.Effect = DragDropEffects.None
    End Sub

    Dim DropPosition As Integer = -1
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        'Reset mydataset
        myDataSet = New DataSet
        sMessages = ""
        ' Each run takes a new number and keeps its own copy, because a later run increments the
        ' shared field while this one waits on the database.
        QuerySequenceNumber += 1
        Dim TempSequenceNumber As Integer = QuerySequenceNumber
        ' The query fills this run's own dataset and messages: a run that Stop left going on the
        ' database must not write into those of the run that replaced it.
        Dim ds As DataSet = myDataSet
        Dim Messages As String = ""
        'start stopwatch
        MyStopWatch.Restart()
        'Execute the query
        Dim bExecuted As Boolean = MGlobals.DatabaseConnections(ConnectionIndex).ExecuteQuery(ds, txtQuery.Text, TempSequenceNumber, Messages)
        ' A stopped run ends here, and its completion shows nothing.
        If CType(sender, System.ComponentModel.BackgroundWorker).CancellationPending Then
            e.Cancel = True
            Exit Sub
        End If
        sMessages = Messages
        If bExecuted Then
            QueryResultStatus = True
            ' A newer run began during this query, so the messages go straight to the list through
            ' Invoke on the UI thread and no result tabs are built for this run.
            If TempSequenceNumber <> QuerySequenceNumber Then
                lstMessages.Invoke(Sub() lstMessages.Items.Add(Messages))
                QueryResultStatus = False
            End If
        Else
            'error running query
            QueryResultStatus = False
        End If
        'stop stopwatch
        MyStopWatch.Stop()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Dim sGrid As DataGridView
        ' A stopped run that a new run replaced leaves the window to that run.
        If sender IsNot BackgroundWorker1 Then Exit Sub
        If QueryResultStatus And Not e.Cancelled Then
            For i = 0 To myDataSet.Tables.Count - 1
                Dim tp As TD.SandDock.TabPage = New TD.SandDock.TabPage
                sGrid = New DataGridView
                sGrid.ReadOnly = True
                sGrid.ScrollBars = ScrollBars.Both
                tp.Text = "Result " & i
                tp.Controls.Add(sGrid)
                sGrid.Dock = DockStyle.Fill
                tabQueryResults.TabPages.Add(tp)
                sGrid.DataSource = myDataSet.Tables(i).DefaultView
                sGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            Next
            ' Result tabs sit at indexes 1 to Tables.Count after the Messages page, so with 2
            ' tables this selects index 2, the last result; with no tables it selects the Messages
            ' page.
            tabQueryResults.SelectedPage = tabQueryResults.TabPages(myDataSet.Tables.Count)
        End If

        tssProgress.Text = ""
        QueryStatus.BackColor = System.Drawing.SystemColors.Info
        ' Index 0 is always the Messages page, because Execute never removes it. Its list shows
        ' each line of the messages.
        lstMessages.Items.AddRange(sMessages.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries))
        ' Milliseconds / 10 gives hundredths, rounded by the "00" format, so 1 second and 234
        ' milliseconds shows as 00:00:01.23.
        tssStopWatch.Text = String.Format("{0:00}:{1:00}:{2:00}.{3:00}", MyStopWatch.Elapsed.Hours, MyStopWatch.Elapsed.Minutes, MyStopWatch.Elapsed.Seconds, MyStopWatch.Elapsed.Milliseconds / 10)
        tsbStopQuery.Enabled = False
        tsbExecute.Enabled = True
        tsbDatasource.Enabled = True
        tsbQueryDBRefresh.Enabled = True
        MyStopWatch.Reset()
    End Sub

    Private Sub tsbStopQuery_Click(sender As System.Object, e As System.EventArgs) Handles tsbStopQuery.Click
        ' CancelAsync only sets CancellationPending: the query goes on to its end on the database,
        ' and its results are dropped. The buttons come back at once, and Execute then replaces the
        ' pending worker.
        BackgroundWorker1.CancelAsync()
        tsbStopQuery.Enabled = False
        tsbExecute.Enabled = True
        tsbDatasource.Enabled = True
        tsbQueryDBRefresh.Enabled = True
    End Sub

    Public Sub QueryDBRefresh()
        ' Or evaluates both sides, so the tree's node count is read even when MyModel is Nothing.
        If MyModel Is Nothing Or FModeller.treeDatabase.Nodes.Count = 0 Then
            MsgBox("There are no valid data sources for this query windows to connect to. You will need to create a datasource before executing queries.", MsgBoxStyle.Information, "Query Execution")
        Else
            tsbDatasource.Items.Clear()
            ' Only children of the first root node are searched, and only those with a Tag of 24
            ' are listed as data sources; the list is rebuilt and the first entry selected.
            Dim Nodes As TreeNodeCollection = FModeller.treeDatabase.Nodes(0).Nodes
            For x = 0 To Nodes.Count - 1
                If Nodes(x).Tag = 24 Then
                    tsbDatasource.Items.Add(Nodes(x).Text)
                End If
            Next
            If tsbDatasource.Items.Count > 0 Then
                tsbDatasource.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub tsbQueryDBRefresh_Click(sender As System.Object, e As System.EventArgs) Handles tsbQueryDBRefresh.Click
        QueryDBRefresh()
    End Sub

    Private Sub tsbOpenQuery_Click(sender As System.Object, e As System.EventArgs) Handles tsbOpenQuery.Click
        Dim o As New OpenFileDialog
        o.InitialDirectory = My.Settings.ProjectPath
        o.Filter = "Query Files (*.sql)|*.sql|All Files (*.*)|*.*"
        If o.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim NewPath As String = o.FileName

            ' The chosen file's text replaces the editor content; a cancelled dialog leaves the
            ' query unchanged.
            txtQuery.LoadFile(NewPath)
        End If
        o.Dispose()
    End Sub

    Private Sub tsbSaveQuery_Click(sender As System.Object, e As System.EventArgs) Handles tsbSaveQuery.Click
        Dim s As New SaveFileDialog
        s.InitialDirectory = My.Settings.ProjectPath
        s.Filter = "Query Files (*.sql)|*.sql|All Files (*.*)|*.*"
        ' The dialog proposes the window title the first time and the last saved path after that;
        ' QueryFileName changes only when the save dialog returns OK.
        If QueryFileName = "" Then QueryFileName = Me.Text
        s.FileName = QueryFileName
        If s.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim NewPath As String = s.FileName
            txtQuery.SaveFile(NewPath)
            QueryFileName = NewPath
        End If
        s.Dispose()
    End Sub

End Class
