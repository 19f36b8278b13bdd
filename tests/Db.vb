Imports System.Data.Odbc
Imports DModeller

''' <summary>
''' The tests' own SQLite database, reached through unixODBC and the SQLite3 driver, and the data
''' source dialog answered as a user fills it in.
''' </summary>
Friend Module Db
    Public Function ShopDatabase(Optional ByVal table As String = "Customer") As String
        Dim path As String = IO.Path.Combine(App.NewFolder(), "shop.db")
        Using c As New OdbcConnection("Driver=SQLite3;Database=" & path)
            c.Open()
            Using create As New OdbcCommand("CREATE TABLE " & table & " (CustomerID INTEGER PRIMARY KEY, Name TEXT, City TEXT)", c)
                create.ExecuteNonQuery()
            End Using
            For Each row As String() In {New String() {"Ann", "Oslo"}, New String() {"Bob", "Bergen"}, New String() {"Cid", "Oslo"}}
                Using insert As New OdbcCommand("INSERT INTO " & table & " (Name, City) VALUES (?, ?)", c)
                    insert.Parameters.AddWithValue("Name", row(0))
                    insert.Parameters.AddWithValue("City", row(1))
                    insert.ExecuteNonQuery()
                End Using
            Next
        End Using
        Return path
    End Function

    ''' <summary>
    ''' Fills in the data source dialog for an ODBC connection string and presses OK.
    ''' </summary>
    Public Function OdbcSource(ByVal name As String, ByVal database As String, Optional ByVal autoConnect As Boolean = False) As Action(Of Form)
        Return Sub(d)
                   Dim ds As FDatasource = CType(d, FDatasource)
                   ds.cboDataSourceType.SelectedIndex = 6
                   ds.rdoODBCConnectionString.Checked = True
                   ds.txtODBCConnectionString.Text = "Driver=SQLite3;Database=" & database
                   ds.txtODBCName.Text = name
                   ds.chkAutoConnect.Checked = autoConnect
                   ds.btnOK.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' A model named Sales with the ODBC data source Shop on a new database.
    ''' </summary>
    Public Function ModelWithShop(Optional ByVal autoConnect As Boolean = False) As FModeller
        Dim f As FModeller = App.Restart()
        App.NewModel(f, "Sales", IO.Path.Combine(App.NewFolder(), "Sales.kimball"))
        UI.Answer(OdbcSource("Shop", ShopDatabase(), autoConnect))
        f.tsbNewConnection.PerformClick()
        Return f
    End Function

    Public Function Connect(ByVal f As FModeller, Optional ByVal index As Integer = 0) As TreeNode
        Dim node As TreeNode = f.treeDatabase.Nodes(0).Nodes(index)
        Raise.Event(f.treeDatabase, "OnNodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 2, 0, 0))
        Return node
    End Function
End Module
