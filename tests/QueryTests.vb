Imports DModeller

''' <summary>
''' Drives the query window through its toolbar, keys and menu on a model whose Shop data source is
''' usually connected. Each test opens the window with NewQuery, sets the statement text and clicks
''' Execute. Because Execute returns before the query finishes, the tests pump messages with
''' WaitForQuery or WaitUntilDone before checking the result tabs and the message list. The tests
''' cover single runs, failures, a missing data source, Stop, a run after Stop, switching data
''' source, and saving and opening .sql files.
''' </summary>
Public Class QueryTests

    ''' <summary>
    ''' Opens a query window with File > New > Query, on a model whose Shop source is connected
    ''' when connect is set.
    ''' </summary>
    Private Shared Function NewQuery(ByRef f As FModeller, Optional ByVal connect As Boolean = True) As FQuery
        ' The model is built fresh, and the FModeller is handed back through ByRef, so every test
        ' gets its own main window.
        f = Db.ModelWithShop()
        If connect Then Db.Connect(f)
        f.NewQueryToolStripMenuItem.PerformClick()
        Return CType(App.ActiveEditor(f), FQuery)
    End Function

    ''' <summary>
    ''' Waits, with the message loop running, until the query window can execute again.
    ''' </summary>
    Private Shared Sub WaitForQuery(ByVal q As FQuery)
        ' The deadline ends the wait silently after 20 seconds. A query that never completes
        ' therefore shows up as a failing assertion afterwards, not as a hung test.
        Dim until As Date = Date.Now.AddSeconds(20)
        Do Until q.tsbExecute.Enabled OrElse Date.Now > until
            ' Pumping messages lets the completion work queued for the UI thread run and re-enable
            ' Execute. The short sleep keeps the loop from spinning at full speed.
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Private Shared Function Messages(ByVal q As FQuery) As String()
        ' Items are turned into strings so they can be compared to whole message texts or searched
        ' for fragments.
        Return q.lstMessages.Items.Cast(Of Object)().Select(Function(m) m.ToString).ToArray()
    End Function

    <Fact>
    Public Sub NewQueryListsOpenConnections()
        UI.Run(Sub()
                   Dim f As FModeller = Nothing
                   Dim q As FQuery = NewQuery(f)
                   Assert.StartsWith("New Query ", f.DocMgr.ActiveTabbedDocument.TabText)
                   Assert.Equal({"Shop"}, q.tsbDatasource.Items.Cast(Of Object)().Select(Function(i) i.ToString).ToArray())
                   Assert.Equal("Shop", q.tsbDatasource.Text)
                   q.tsbNewQuery.PerformClick()
                   ' The toolbar's New Query button opens a second window in addition to the one
                   ' that File > New created, so two tab titles start with "New Query ".
                   Assert.Equal(2, App.Documents(f).Where(Function(t) t.StartsWith("New Query ")).Count())
               End Sub)
    End Sub

    <Fact>
    Public Sub ExecuteShowsAResultTabAndTheRowCount()
        UI.Run(Sub()
                   Dim f As FModeller = Nothing
                   Dim q As FQuery = NewQuery(f)
                   q.txtQuery.Text = "SELECT Name, City FROM Customer"
                   q.tsbExecute.PerformClick()
                   WaitForQuery(q)
                   ' Page 0 is always present, and each successful run adds a page titled "Result
                   ' 0" after it.
                   Assert.Equal(2, q.tabQueryResults.TabPages.Count)
                   Assert.Equal("Result 0", q.tabQueryResults.TabPages(1).Text)
                   ' RowCount is taken minus one. A grid reporting 4 rows therefore means the 3
                   ' Customer rows the message below announces.
                   Assert.Equal(3, CType(q.tabQueryResults.TabPages(1).Controls(0), DataGridView).RowCount - 1)
                   Assert.Contains("3 rows returned.", Messages(q))
               End Sub)
    End Sub

    <Fact>
    Public Sub CtrlEExecutesAndABadStatementShowsTheProviderMessage()
        UI.Run(Sub()
                   Dim f As FModeller = Nothing
                   Dim q As FQuery = NewQuery(f)
                   q.txtQuery.Text = "SELEC Name FROM Customer"
                   ' Ctrl+E is raised on the form itself rather than on the text box, so the
                   ' form's own key handling must start the run.
                   Raise.KeyDown(q, Keys.Control Or Keys.E)
                   WaitForQuery(q)
                   ' A failed statement adds no result page, so only page 0 remains, and the
                   ' provider's error text goes into the message list.
                   Assert.Equal(1, q.tabQueryResults.TabPages.Count)
                   Assert.Contains(Messages(q), Function(m) m.Contains("syntax error"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ExecuteWithNoOpenDataSourceSaysSo()
        UI.Run(Sub()
                   Dim f As FModeller = Nothing
                   Dim q As FQuery = NewQuery(f, connect:=False)
                   q.txtQuery.Text = "SELECT 1"
                   q.tsbExecute.PerformClick()
                   ' With no connected source, the run is refused at once with this single
                   ' message. Execute stays enabled, so there is nothing to wait for.
                   Assert.Equal({"Please select a datasource, and connect to it, before attempting to execute a query."}, Messages(q))
                   Assert.True(q.tsbExecute.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub StopEndsTheWait()
        UI.Run(Sub()
                   Dim f As FModeller = Nothing
                   Dim q As FQuery = NewQuery(f)
                   ' The recursive count to 3,000,000 keeps the query busy long enough for Stop to
                   ' be clicked while it is still running.
                   q.txtQuery.Text = "WITH RECURSIVE c(x) AS (SELECT 1 UNION ALL SELECT x + 1 FROM c WHERE x < 3000000) SELECT COUNT(*) FROM c"
                   q.tsbExecute.PerformClick()
                   ' Execute is disabled straight after the click, which shows the query runs in
                   ' the background.
                   Assert.False(q.tsbExecute.Enabled)
                   q.tsbStopQuery.PerformClick()
                   ' Stop restores the buttons immediately, without waiting for the background
                   ' work to end.
                   Assert.True(q.tsbExecute.Enabled)
                   Assert.False(q.tsbStopQuery.Enabled)
                   WaitUntilDone(q.BackgroundWorker1)
                   ' The wait lets the stopped worker finish. Its late completion must add neither
                   ' a result page nor a message.
                   Assert.Equal(1, q.tabQueryResults.TabPages.Count)
                   Assert.Empty(Messages(q))
               End Sub)
    End Sub

    ''' <summary>
    ''' Waits, with the message loop running, until a worker has ended and its completion has run.
    ''' </summary>
    Private Shared Sub WaitUntilDone(ByVal worker As ComponentModel.BackgroundWorker)
        Dim until As Date = Date.Now.AddSeconds(30)
        ' Unlike WaitForQuery, this waits on the worker itself, for up to 30 seconds.
        Do While worker.IsBusy AndAlso Date.Now < until
            Application.DoEvents()
        Loop
        ' One more pump after the loop runs whatever is still queued once the worker stops being
        ' busy.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub ARunAfterStopShowsItsOwnResultsAlone()
        UI.Run(Sub()
                   Dim f As FModeller = Nothing
                   Dim q As FQuery = NewQuery(f)
                   q.txtQuery.Text = "WITH RECURSIVE c(x) AS (SELECT 1 UNION ALL SELECT x + 1 FROM c WHERE x < 3000000) SELECT COUNT(*) FROM c"
                   q.tsbExecute.PerformClick()
                   q.tsbStopQuery.PerformClick()
                   ' The worker is captured before the second Execute, so the stopped run is
                   ' waited for as well as whichever worker BackgroundWorker1 refers to
                   ' afterwards.
                   Dim stopped As ComponentModel.BackgroundWorker = q.BackgroundWorker1
                   q.txtQuery.Text = "SELECT Name FROM Customer"
                   q.tsbExecute.PerformClick()
                   WaitUntilDone(stopped)
                   WaitUntilDone(q.BackgroundWorker1)
                   ' Only one result page and one message may remain. Output from the stopped
                   ' count must not mix with the second run's Name column.
                   Assert.Equal(2, q.tabQueryResults.TabPages.Count)
                   Dim grid As DataGridView = CType(q.tabQueryResults.TabPages(1).Controls(0), DataGridView)
                   Assert.Equal({"Name"}, grid.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText).ToArray())
                   Assert.Equal({"3 rows returned."}, Messages(q))
               End Sub)
    End Sub

    <Fact>
    Public Sub TextDraggedOverTheEditorLeavesTheQueryAsItIs()
        UI.Run(Sub()
                   Dim f As FModeller = Nothing
                   Dim q As FQuery = NewQuery(f, connect:=False)
                   q.txtQuery.Text = "SELECT 1"
                   ' The drag starts with Copy as its effect. The None checked below can therefore
                   ' only come from the editor's drag handlers.
                   Dim drag As New DragEventArgs(New DataObject(DataFormats.Text, "Customer"), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
                   Raise.Event(q.txtQuery, "OnDragEnter", drag)
                   Raise.Event(q.txtQuery, "OnDragOver", drag)
                   Assert.Equal("SELECT 1", q.txtQuery.Text)
                   Assert.Equal(DragDropEffects.None, drag.Effect)
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveAndOpenWriteAndReadSqlFiles()
        Dim path As String = IO.Path.Combine(App.NewFolder(), "customers.sql")
        UI.Run(Sub()
                   Dim f As FModeller = Nothing
                   Dim q As FQuery = NewQuery(f, connect:=False)
                   q.txtQuery.Text = "SELECT * FROM Customer"
                   ' Each file dialog's answer is registered before the click that shows it.
                   UI.Answer(UI.ChooseFile(path))
                   q.tsbSaveQuery.PerformClick()
                   q.txtQuery.Text = ""
                   UI.Answer(UI.ChooseFile(path))
                   q.tsbOpenQuery.PerformClick()
                   Assert.Equal("SELECT * FROM Customer", q.txtQuery.Text)
               End Sub)
        ' The file is read after the UI has closed, and it must hold the statement exactly, with
        ' nothing added.
        Assert.Equal("SELECT * FROM Customer", IO.File.ReadAllText(path))
    End Sub

    <Fact>
    Public Sub ExecuteRunsOnTheDataSourceChosenLast()
        UI.Run(Sub()
                   Dim f As FModeller = Nothing
                   Dim q As FQuery = NewQuery(f)
                   UI.Answer(Db.OdbcSource("Stock", Db.ShopDatabase("warehouse")))
                   f.tsbNewConnection.PerformClick()
                   ' Index 1 connects the newly added Stock source. Refreshing the query window
                   ' then lists it beside Shop.
                   Db.Connect(f, 1)
                   q.tsbQueryDBRefresh.PerformClick()
                   q.txtQuery.Text = "SELECT Name FROM Customer"
                   q.tsbExecute.PerformClick()
                   WaitForQuery(q)
                   q.tsbDatasource.SelectedItem = "Stock"
                   q.txtQuery.Text = "SELECT Name FROM warehouse"
                   q.tsbExecute.PerformClick()
                   WaitForQuery(q)
                   Assert.Equal(2, q.tabQueryResults.TabPages.Count)
                   ' The warehouse table exists only in the Stock database. The absence of "no
                   ' such table" shows the second run used the source chosen last, and its result
                   ' replaced the first run's page.
                   Assert.DoesNotContain(Messages(q), Function(m) m.Contains("no such table"))
               End Sub)
    End Sub
End Class
