Imports DModeller

''' <summary>
''' Drives the main window's data source features end to end. Each test starts from App.Restart,
''' usually with a Sales model from App.NewModel or Db.ModelWithShop. It fills the FDatasource
''' dialog through prepared answers and clicks the toolbar, menu or tree items a user would. It then
''' checks three places that must agree: MGlobals.MyModel.DatasourceConnections, the open
''' connections in MGlobals.DatabaseConnections, and the nodes of treeExplorer and treeDatabase.
''' Each dialog's answer is set up before the click that opens it. The databases are SQLite files
''' made by Db.ShopDatabase in fresh folders and reached through the SQLite3 ODBC driver.
''' </summary>
Public Class DataSourceTests

    ''' <summary>
    ''' Gives the node texts in tree order, so the Equal checks below fix the order as well as the
    ''' names; an empty collection gives an empty array.
    ''' </summary>
    Private Shared Function Texts(ByVal nodes As TreeNodeCollection) As String()
        Return nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray()
    End Function

    <Fact>
    Public Sub NewDataSourceWithoutModelSaysModelIsNeeded()
        ' Without a model, New Connection should raise only a message box, whose title is kept and
        ' which is closed with OK; title stays Nothing if no box appears, and the assert then
        ' fails.
        Dim title As String = Nothing
        UI.Answer(Sub(d)
                      title = d.Text
                      UI.Click(d, "OK")
                  End Sub)
        UI.Run(Sub() App.Restart().tsbNewConnection.PerformClick())
        Assert.Equal("Model required", title)
    End Sub

    <Fact>
    Public Sub NewOdbcSourceShowsItsPanelTestsAndJoinsModelAndTrees()
        ' oraclePanel starts True and odbcPanel False, so each assert after the run passes only if
        ' the dialog really set the panel that way; the values are read inside the answer, while
        ' the dialog is still open.
        Dim odbcPanel As Boolean, oraclePanel As Boolean = True, tested As String = Nothing
        Dim database As String = Db.ShopDatabase()
        UI.Run(Sub()
                   Dim f As FModeller = App.Restart()
                   App.NewModel(f, "Sales", IO.Path.Combine(App.NewFolder(), "Sales.kimball"))
                   UI.Answer(Sub(d)
                                 Dim ds As FDatasource = CType(d, FDatasource)
                                 ' Index 6 is the choice that the test expects to show pnlODBC and
                                 ' hide pnlOracle.
                                 ds.cboDataSourceType.SelectedIndex = 6
                                 odbcPanel = ds.pnlODBC.Visible
                                 oraclePanel = ds.pnlOracle.Visible
                                 ds.rdoODBCConnectionString.Checked = True
                                 ds.txtODBCConnectionString.Text = "Driver=SQLite3;Database=" & database
                                 ds.txtODBCName.Text = "Shop"
                                 ' Test is pressed before OK; the second lambda below takes the
                                 ' box that Test raises, keeps its title and closes it, and only
                                 ' then does OK save the source.
                                 ds.btnTest.PerformClick()
                                 ds.btnOK.PerformClick()
                             End Sub, Sub(d)
                                          tested = d.Text
                                          UI.Click(d, "OK")
                                      End Sub)
                   ' ToolStripItem.PerformClick raises Click only for an item that is enabled and
                   ' available, so the item is made visible first.
                   f.NewExplorerTreeMenuItem.Visible = True
                   ' New is clicked with Datasources selected, and the source it creates is
                   ' checked under that node below.
                   App.SelectNode(f, "Sales", "Datasources")
                   f.NewExplorerTreeMenuItem.PerformClick()
                   Assert.Equal("Shop", MGlobals.MyModel.DatasourceConnections.Single().ConnectionName)
                   ' Choosing index 6 with a connection string is stored as the JetOdbc connection
                   ' type.
                   Assert.Equal(CInt(MGlobals.ConnectionType.JetOdbc), MGlobals.MyModel.DatasourceConnections(0).ConnectionType)
                   Assert.Equal({"Shop"}, Texts(App.SelectNode(f, "Sales", "Datasources").Nodes))
                   ' The database tree's root gets one child per source, so the new source appears
                   ' there as well as in the explorer.
                   Assert.Equal({"Shop"}, Texts(f.treeDatabase.Nodes(0).Nodes))
                   ' 50 is the tag that ConnectAddsTablesAndViewsAndDisconnectResets expects after
                   ' disconnecting, and 24 while connected, so a freshly added source starts
                   ' unconnected.
                   Assert.Equal(50, f.treeDatabase.Nodes(0).Nodes(0).Tag)
               End Sub)
        Assert.True(odbcPanel)
        Assert.False(oraclePanel)
        Assert.Equal("Success", tested)
    End Sub

    <Fact>
    Public Sub ExistingNameAsksBeforeItUpdates()
        ' second is a separate new database file, so the second definition shares only the name
        ' Shop with the first.
        Dim asked As String = Nothing, second As String = Db.ShopDatabase()
        UI.Run(Sub()
                   Dim f As FModeller = Db.ModelWithShop()
                   ' The first lambda fills the dialog with the name Shop again and presses OK;
                   ' the second records the title of the question this raises and accepts it with
                   ' OK.
                   UI.Answer(Db.OdbcSource("Shop", second), Sub(d)
                                                                 asked = d.Text
                                                                 UI.Click(d, "OK")
                                                             End Sub)
                   f.tsbNewConnection.PerformClick()
                   ' Trace: "Driver=SQLite3;Database=/x/shop.db" splits on ";" into two parts;
                   ' part 1 without the 9 characters of "Database=" leaves "/x/shop.db", which
                   ' must now be the second file, and Single shows no entry was added.
                   Assert.Equal(second, MGlobals.MyModel.DatasourceConnections.Single().ConnectionString.Split(";"c)(1).Substring("Database=".Length))
                   ' Accepting the update replaces the entry, so the database tree still holds one
                   ' source node.
                   Assert.Single(f.treeDatabase.Nodes(0).Nodes)
               End Sub)
        Assert.Equal("Update Exiting Datasource?", asked)
    End Sub

    <Fact>
    Public Sub CancelledUpdateThenAnotherNameAddsASecondSource()
        Dim second As String = Db.ShopDatabase()
        UI.Run(Sub()
                   Dim f As FModeller = Db.ModelWithShop()
                   ' The usual Shop fill-in runs first and its OK raises the existing-name
                   ' question; the second lambda cancels it, and the same dialog is then renamed
                   ' to Stock and OK pressed again.
                   UI.Answer(Sub(d)
                                 Db.OdbcSource("Shop", second)(d)
                                 CType(d, FDatasource).txtODBCName.Text = "Stock"
                                 CType(d, FDatasource).btnOK.PerformClick()
                                 ' The dialog is closed only if the second OK left it on screen,
                                 ' so the answer never ends with it still open.
                                 If d.Visible Then d.Close()
                             End Sub, Sub(d) UI.Click(d, "Cancel"))
                   f.tsbNewConnection.PerformClick()
                   ' Shop from ModelWithShop stays first and Stock is appended after it, in both
                   ' the model and the tree.
                   Assert.Equal({"Shop", "Stock"}, MGlobals.MyModel.DatasourceConnections.Select(Function(c) c.ConnectionName).ToArray())
                   Assert.Equal({"Shop", "Stock"}, Texts(f.treeDatabase.Nodes(0).Nodes))
               End Sub)
    End Sub

    <Fact>
    Public Sub EditReopensFilledInAndOkReplaces()
        Dim shown As String = Nothing
        UI.Run(Sub()
                   Dim f As FModeller = Db.ModelWithShop()
                   ' The connection string is read before the edit so the check after it can show
                   ' that a rename leaves it untouched.
                   Dim original As String = MGlobals.MyModel.DatasourceConnections(0).ConnectionString
                   ' Datasources is selected on its own before its Shop child, the same two steps
                   ' that the edit, delete and auto-connect tests take.
                   App.SelectNode(f, "Sales", "Datasources")
                   App.SelectNode(f, "Sales", "Datasources", "Shop")
                   UI.Answer(Sub(d)
                                 Dim ds As FDatasource = CType(d, FDatasource)
                                 ' shown keeps what the reopened dialog puts in the
                                 ' connection-string box, read before the name is changed.
                                 shown = ds.txtODBCConnectionString.Text
                                 ds.txtODBCName.Text = "Store"
                                 ds.btnOK.PerformClick()
                             End Sub)
                   f.EditExplorerTreeMenuItem.PerformClick()
                   Assert.Equal("Store", MGlobals.MyModel.DatasourceConnections.Single().ConnectionName)
                   Assert.Equal(original, MGlobals.MyModel.DatasourceConnections(0).ConnectionString)
                   ' The rename reaches the database tree and the explorer as well as the model,
                   ' and no second source is added.
                   Assert.Equal({"Store"}, Texts(f.treeDatabase.Nodes(0).Nodes))
                   Assert.Equal({"Store"}, Texts(App.SelectNode(f, "Sales", "Datasources").Nodes))
                   ' The stored string begins with the shown text followed by ";Uid=", so the box
                   ' shows a shorter form than the one saved, while OK still keeps the saved
                   ' string whole.
                   Assert.StartsWith(shown & ";Uid=", original)
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesSourceFromModelAndBothTrees()
        UI.Run(Sub()
                   Dim f As FModeller = Db.ModelWithShop()
                   App.SelectNode(f, "Sales", "Datasources")
                   App.SelectNode(f, "Sales", "Datasources", "Shop")
                   f.DeleteExplorerTreeMenuItem.PerformClick()
                   ' One delete empties the model's list, the database tree's root and the
                   ' Datasources node together.
                   Assert.Empty(MGlobals.MyModel.DatasourceConnections)
                   Assert.Empty(f.treeDatabase.Nodes(0).Nodes)
                   Assert.Empty(App.SelectNode(f, "Sales", "Datasources").Nodes)
               End Sub)
    End Sub

    <Fact>
    Public Sub AutoConnectTicksOpensAndReopenedModelConnects()
        Dim path As String = Nothing
        UI.Run(Sub()
                   Dim f As FModeller = Db.ModelWithShop()
                   ' The model's path is kept for the second run, which must reopen the same file.
                   path = MGlobals.ModelPath
                   App.SelectNode(f, "Sales", "Datasources")
                   Dim node As TreeNode = App.SelectNode(f, "Sales", "Datasources", "Shop")
                   ' A right click on Shop is raised through the tree's own OnNodeMouseClick
                   ' before the AutoConnect item is clicked; Raise.Event finds that protected
                   ' method by its argument type.
                   Raise.Event(f.treeExplorer, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Right, 1, 0, 0))
                   f.AutoConnectToolStripMenuItem.PerformClick()
                   Assert.True(MGlobals.MyModel.DatasourceConnections(0).AutoConnect)
                   ' Ticking AutoConnect also connected the source, whose database node now
                   ' carries the connected tag 24.
                   Assert.Equal(24, f.treeDatabase.Nodes(0).Nodes(0).Tag)
                   ' The save runs with MGlobals.bRegistered True, and the flag is set back to
                   ' False straight after, so later tests start from False.
                   MGlobals.bRegistered = True
                   f.tsbSave.PerformClick()
                   MGlobals.bRegistered = False
               End Sub)
        UI.Run(Sub()
                   ' Restart closes the old form with no model and clears
                   ' MGlobals.DatabaseConnections, so any connection counted below comes from
                   ' reopening the file.
                   Dim f As FModeller = App.Restart()
                   ' The first recent-models entry is the model just saved, and clicking it
                   ' reopens that file.
                   f.mnuRecentModels.DropDownItems(0).PerformClick()
                   Assert.Equal(path, MGlobals.ModelPath)
                   Assert.Equal(24, f.treeDatabase.Nodes(0).Nodes(0).Tag)
                   ' Exactly one open connection: the AutoConnect flag read from the file
                   ' connected Shop once on open.
                   Assert.Single(MGlobals.DatabaseConnections)
               End Sub)
    End Sub

    <Fact>
    Public Sub UntickingAutoConnectLeavesTheOneConnection()
        UI.Run(Sub()
                   Dim f As FModeller = Db.ModelWithShop()
                   App.SelectNode(f, "Sales", "Datasources")
                   Dim node As TreeNode = App.SelectNode(f, "Sales", "Datasources", "Shop")
                   Raise.Event(f.treeExplorer, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Right, 1, 0, 0))
                   ' Two clicks tick AutoConnect and then untick it.
                   f.AutoConnectToolStripMenuItem.PerformClick()
                   f.AutoConnectToolStripMenuItem.PerformClick()
                   Assert.False(MGlobals.MyModel.DatasourceConnections(0).AutoConnect)
                   ' Unticking changes only the flag: the one connection opened by ticking stays,
                   ' with its Tables and Views nodes.
                   Assert.Single(MGlobals.DatabaseConnections)
                   Assert.Equal({"Tables", "Views"}, Texts(f.treeDatabase.Nodes(0).Nodes(0).Nodes))
               End Sub)
    End Sub

    <Fact>
    Public Sub ConnectAddsTablesAndViewsAndDisconnectResets()
        UI.Run(Sub()
                   Dim f As FModeller = Db.ModelWithShop()
                   ' Db.Connect raises a left double click on source node 0 of the database tree
                   ' and returns that node.
                   Dim node As TreeNode = Db.Connect(f)
                   Assert.Equal(24, node.Tag)
                   ' Connecting adds exactly two children, Tables then Views.
                   Assert.Equal({"Tables", "Views"}, Texts(node.Nodes))
                   Assert.True(f.tsbDisconnect.Enabled)
                   ' Disconnect from the menu undoes all of it: the toolbar buttons flip back, the
                   ' tag returns to 50, the children go and the connection list empties.
                   f.DisconnectToolStripMenuItem.PerformClick()
                   Assert.False(f.tsbDisconnect.Enabled)
                   Assert.True(f.tsbConnect.Enabled)
                   Assert.Equal(50, node.Tag)
                   Assert.Empty(node.Nodes)
                   Assert.Empty(MGlobals.DatabaseConnections)
               End Sub)
    End Sub

    <Fact>
    Public Sub FailedToolbarConnectLeavesTheSourceConnectable()
        Dim title As String = Nothing
        UI.Run(Sub()
                   Dim f As FModeller = App.Restart()
                   App.NewModel(f, "Sales", IO.Path.Combine(App.NewFolder(), "Sales.kimball"))
                   ' The database path lies in a folder that does not exist, so creating the
                   ' source succeeds but opening it cannot.
                   UI.Answer(Db.OdbcSource("Gone", "/no/such/folder/gone.db"))
                   f.tsbNewConnection.PerformClick()
                   Dim node As TreeNode = f.treeDatabase.Nodes(0).Nodes(0)
                   ' A left click on the Gone node, raised as the tree would raise it, comes
                   ' before the toolbar Connect.
                   Raise.Event(f.treeDatabase, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0))
                   UI.Answer(Sub(d)
                                 title = d.Text
                                 UI.Click(d, "OK")
                             End Sub)
                   f.tsbConnect.PerformClick()
                   ' After the failure the node keeps tag 50 and Connect stays enabled, so the
                   ' source can be tried again.
                   Assert.Equal(50, node.Tag)
                   Assert.True(f.tsbConnect.Enabled)
                   Assert.False(f.tsbDisconnect.Enabled)
               End Sub)
        ' The title names the source that failed.
        Assert.Equal("Unable to open connection to datasource: Gone", title)
    End Sub

    <Fact>
    Public Sub TablesOfOdbcSourceSayMonoCannotListThemAndATableListsItsColumns()
        Dim message As String = Nothing
        UI.Run(Sub()
                   Dim f As FModeller = Db.ModelWithShop()
                   ' Db.Connect leaves the source open with its Tables and Views nodes;
                   ' node.Nodes(0) is Tables.
                   Dim node As TreeNode = Db.Connect(f)
                   UI.Answer(Sub(d)
                                 message = d.Text
                                 UI.Click(d, "OK")
                             End Sub)
                   ' Selecting Tables on this ODBC source raises a message box and adds no
                   ' children; only that a message appeared is checked, not its text.
                   f.treeDatabase.SelectedNode = node.Nodes(0)
                   Assert.Empty(node.Nodes(0).Nodes)
                   ' The table node as the tree lists it where the provider can: schema, then table.
                   Dim schema As TreeNode = f.AddTreeViewNode(node.Nodes(0).Nodes, "main", MGlobals.NodeType.DatabaseSchema, "", "")
                   ' The table sits under a schema node made by hand, and selecting it loads its
                   ' columns from the Customer table made by Db.ShopDatabase.
                   Dim table As TreeNode = f.AddTreeViewNode(schema.Nodes, "Customer", MGlobals.NodeType.DatabaseTable, "", "")
                   f.treeDatabase.SelectedNode = table
                   Assert.Equal({"CustomerID", "Name", "City"}, Texts(table.Nodes))
                   ' CustomerID is the INTEGER PRIMARY KEY there, so only it gets the primary-key
                   ' column tag.
                   Assert.Equal(CInt(MGlobals.NodeType.DatabasePKColumn), table.Nodes(0).Tag)
                   Assert.Equal(CInt(MGlobals.NodeType.DatabaseColumn), table.Nodes(1).Tag)
               End Sub)
        Assert.NotNull(message)
    End Sub

    ''' <summary>
    ''' An ODBC source of the SQL Server kind (type 4) reads its columns from the SQL Server catalog;
    ''' here a SQLite file with the catalog's tables, attached as "sys", stands in for the server.
    ''' Only Name has a description, and only Name is nullable, as a bit.
    ''' </summary>
    <Fact>
    Public Sub SqlServerSourceListsColumnsWithAndWithoutDescriptionAndTheirNulls()
        ' The catalog is its own SQLite file, separate from the shop database that the source
        ' points at.
        Dim catalog As String = IO.Path.Combine(App.NewFolder(), "sys.db")
        Using c As New System.Data.Odbc.OdbcConnection("Driver=SQLite3;Database=" & catalog)
            c.Open()
            ' Rows tie together by id: table 10 is Customer in schema 1 (dbo), its columns 1 and 2
            ' use types 56 (int) and 231 (nvarchar), and the one description row has major_id 10
            ' and minor_id 2, so it belongs to Name.
            For Each sql As String In {"CREATE TABLE tables (object_id INT, schema_id INT, name TEXT)",
                                       "CREATE TABLE schemas (schema_id INT, name TEXT)",
                                       "CREATE TABLE types (user_type_id INT, system_type_id INT, name TEXT)",
                                       "CREATE TABLE columns (object_id INT, column_id INT, name TEXT, user_type_id INT, system_type_id INT, max_length INT, precision INT, scale INT, is_nullable BIT)",
                                       "CREATE TABLE extended_properties (major_id INT, minor_id INT, name TEXT, class_desc TEXT, value TEXT)",
                                       "INSERT INTO tables VALUES (10, 1, 'Customer')",
                                       "INSERT INTO schemas VALUES (1, 'dbo')",
                                       "INSERT INTO types VALUES (56, 56, 'int'), (231, 231, 'nvarchar')",
                                       "INSERT INTO columns VALUES (10, 1, 'CustomerID', 56, 56, 4, 10, 0, 0), (10, 2, 'Name', 231, 231, 100, 0, 0, 1)",
                                       "INSERT INTO extended_properties VALUES (10, 2, 'MS_Description', 'OBJECT_OR_COLUMN', 'Customer name')"}
                Using command As New System.Data.Odbc.OdbcCommand(sql, c)
                    command.ExecuteNonQuery()
                End Using
            Next
        End Using
        UI.Run(Sub()
                   Dim f As FModeller = Db.ModelWithShop()
                   ' The type is changed in the model after the source is created and before
                   ' Connect, so the connect and the column listing run with SqlServerOdbc.
                   MGlobals.MyModel.DatasourceConnections(0).ConnectionType = MGlobals.ConnectionType.SqlServerOdbc
                   Dim node As TreeNode = Db.Connect(f)
                   ' ATTACH makes the catalog file's tables reachable as sys.tables, sys.columns
                   ' and so on, and only on the connection it runs on, which must be the open
                   ' MGlobals.DatabaseConnections(0).
                   Using attach As New System.Data.Odbc.OdbcCommand("ATTACH DATABASE '" & catalog & "' AS sys", CType(MGlobals.DatabaseConnections(0).Connection, System.Data.Odbc.OdbcConnection))
                       attach.ExecuteNonQuery()
                   End Using
                   ' The schema node is named dbo to match schema 1, and the table node Customer
                   ' to match object 10.
                   Dim schema As TreeNode = f.AddTreeViewNode(node.Nodes(0).Nodes, "dbo", MGlobals.NodeType.DatabaseSchema, "", "")
                   Dim table As TreeNode = f.AddTreeViewNode(schema.Nodes, "Customer", MGlobals.NodeType.DatabaseTable, "", "")
                   f.treeDatabase.SelectedNode = table
                   Assert.Equal({"CustomerID", "Name"}, Texts(table.Nodes))
                   ' Tooltip trace: CustomerID with is_nullable 0 gives "(int, NOT NULL)" with no
                   ' length; Name with is_nullable 1 and max_length 100 shows nvarchar (50), half
                   ' the stored value, after its description "Customer name".
                   Assert.Equal({"(int, NOT NULL)", "Customer name (nvarchar (50), NULL)"}, table.Nodes.Cast(Of TreeNode)().Select(Function(n) n.ToolTipText).ToArray())
               End Sub)
    End Sub

    ''' <summary>
    ''' Saves a source through the data source dialog, edits it and presses OK unchanged: the stored
    ''' connection comes back the same.
    ''' </summary>
    Private Shared Function EditUnchangedKeeps(ByVal fill As Action(Of FDatasource)) As FDatasource
        ' editor is the dialog as the edit reopened it, handed back so a caller can check its
        ' controls after OK.
        Dim editor As FDatasource = Nothing
        UI.Run(Sub()
                   Dim f As FModeller = App.Restart()
                   App.NewModel(f, "Sales", IO.Path.Combine(App.NewFolder(), "Sales.kimball"))
                   UI.Answer(Sub(d)
                                 ' fill sets the kind and fields of one source type, and OK then
                                 ' saves it as the model's only source.
                                 fill(CType(d, FDatasource))
                                 CType(d, FDatasource).btnOK.PerformClick()
                             End Sub)
                   f.tsbNewConnection.PerformClick()
                   Dim saved As CModel.DatasourceConnection = MGlobals.MyModel.DatasourceConnections.Single()
                   App.SelectNode(f, "Sales", "Datasources")
                   ' The node is found by the saved name, whichever name fill chose.
                   App.SelectNode(f, "Sales", "Datasources", saved.ConnectionName)
                   UI.Answer(Sub(d)
                                 editor = CType(d, FDatasource)
                                 editor.btnOK.PerformClick()
                             End Sub)
                   f.EditExplorerTreeMenuItem.PerformClick()
                   Dim edited As CModel.DatasourceConnection = MGlobals.MyModel.DatasourceConnections.Single()
                   ' Each stored field compared here must come back from an unchanged OK exactly
                   ' as it was saved.
                   Assert.Equal(saved.ConnectionString, edited.ConnectionString)
                   Assert.Equal(saved.DatabaseName, edited.DatabaseName)
                   Assert.Equal(saved.OracleTNS, edited.OracleTNS)
               End Sub)
        Return editor
    End Function

    <Fact>
    Public Sub EditedSqlServerSourceKeepsItsDatabaseAndSqlLogin()
        ' Index 2 is filled with a server, a database and a SQL login; the helper checks the
        ' stored values.
        Dim editor As FDatasource = EditUnchangedKeeps(Sub(ds)
                               ds.cboDataSourceType.SelectedIndex = 2
                               ds.cboServers.Text = "dbhost,14333"
                               ds.cboDatabases.Text = "Shop"
                               ds.rdoSQLServerAuth.Checked = True
                               ds.txtUsername.Text = "etl"
                               ds.txtPassword.Text = "secret"
                           End Sub)
        ' After reopening, SQL login is still chosen and the user name box is still editable.
        Assert.True(editor.rdoSQLServerAuth.Checked)
        Assert.False(editor.txtUsername.ReadOnly)
    End Sub

    <Fact>
    Public Sub EditedOracleBasicSourceStaysBasic()
        ' Index 3 is filled with Basic host, port and SID; only the helper's equality checks apply
        ' here.
        EditUnchangedKeeps(Sub(ds)
                               ds.cboDataSourceType.SelectedIndex = 3
                               ds.txtOracleConnName.Text = "Warehouse"
                               ds.rdoBasic.Checked = True
                               ds.txtOracleHostname.Text = "orahost"
                               ds.txtOraclePort.Text = "1521"
                               ds.txtOracleSID.Text = "ORCL"
                               ds.txtOracleUsername.Text = "etl"
                           End Sub)
    End Sub
End Class
