' Adds or edits one database connection of the model, for SQL Server, Oracle and ODBC sources
' reached through SqlClient, OracleClient, OLE DB or ODBC. The source-type combo's index doubles
' as the ConnectionType value. That value decides which panel shows, which fields OK reads and
' which test routine runs. For an edit, the caller must call EditConnection before the form loads,
' so that Load can fill the controls and OK replaces the entry at that index. OK builds a
' CModel.DatasourceConnection with its connection string, adds or replaces it in
' MyModel.DatasourceConnections, mirrors the change in FModeller's database tree and leaves the
' list position in iDSPos.
Option Explicit On

Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Data.Oracleclient
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.ComponentModel


Public Class FDatasource

#Region " Code to Connect to or Create a Database... "

    ''' <summary>
    ''' True once EditConnection has run; Load then fills the controls from EditConn, and OK skips
    ''' the duplicate-name search.
    ''' </summary>
    Private EditMode As Boolean = False
    Private EditConn As CModel.DatasourceConnection = Nothing
    ''' <summary>
    ''' List position that OK replaces; -1 means a new entry is appended. For a new source, OK may
    ''' set it to the index of an entry with the same name.
    ''' </summary>
    Private EditIndex As Integer = -1
    Private Connection As New SqlClient.SqlConnection

    ''' <summary>
    ''' Must run before the form is shown, because Load reads EditMode and EditConn only once.
    ''' ConnectionIndex must be the entry's position both in MyModel.DatasourceConnections and among
    ''' the nodes under the tree's first root node.
    ''' </summary>
    Public Sub EditConnection(ByVal MyConn As CModel.DatasourceConnection, ByVal ConnectionIndex As Integer)

        EditMode = True
        EditConn = MyConn
        EditIndex = ConnectionIndex

    End Sub

#End Region


#Region " New Datasource Form... "

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Opens a connection to the typed server alone, with no database, and fills the database combo
    ''' from the server's Databases schema collection, selecting the first name. If the open fails,
    ''' the message is shown and the combo keeps its items.
    ''' </summary>
    Private Sub GetDatabasesForConnection()

        Me.Cursor = Cursors.WaitCursor

        sqlConn = New SqlClient.SqlConnection
        ' With server SRV and a SQL login u with password p, the string becomes
        ' Server=SRV;User=u;Password=p;.
        sqlConn.ConnectionString = "Server=" & cboServers.Text & ";"

        If rdoWinAuth.Checked Then
            sqlConn.ConnectionString &= "Integrated Security=SSPI;"
        Else
            sqlConn.ConnectionString &= "User=" & txtUsername.Text & ";Password=" & txtPassword.Text & ";"
        End If

        Try
            sqlConn.Open()
        Catch err As Exception
            MsgBox(err.Message)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        ' The schema table has one row per database, named in its DATABASE_NAME column; the
        ' connection is closed as soon as the table has been read.
        Dim dt As DataTable = sqlConn.GetSchema("Databases")
        sqlConn.Close()

        cboDatabases.Items.Clear()
        cboDatabases.Text = ""

        If dt.Rows.Count > 0 Then
            For Each row As DataRow In dt.Rows
                cboDatabases.Items.Add(row("DATABASE_NAME"))
            Next
            cboDatabases.SelectedIndex = 0
        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Asks SqlDataSourceEnumerator for the SQL Server instances visible on the network and lists
    ''' them. The database list is cleared first because it belonged to the server chosen before.
    ''' </summary>
    Private Sub GetServers()

        Me.Cursor = Cursors.WaitCursor

        'Clear out servers combo and text
        'Clear out databases combo and text
        cboDatabases.Items.Clear()
        cboDatabases.Text = ""
        cboServers.Items.Clear()

        Try

            Dim instance As System.Data.Sql.SqlDataSourceEnumerator = _
               System.Data.Sql.SqlDataSourceEnumerator.Instance

            Dim table As DataTable = instance.GetDataSources


            If table.Rows.Count > 0 Then
                'Loop the rows in the returned datatable...
                For Each row As DataRow In table.Rows
                    'Insert into servers combo
                    If row("InstanceName").ToString = "" Then
                        cboServers.Items.Add(row("ServerName"))
                    Else
                        cboServers.Items.Add(row("ServerName") & "\" & row("InstanceName"))
                    End If
                Next
                ' Selecting the first server raises SelectedIndexChanged, which clears the
                ' database list so it is fetched again for this server.
                cboServers.SelectedIndex = 0
            End If

        Catch err As Exception
            MsgBox(err.Message)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        GetServers()

    End Sub

#End Region


    ''' <summary>
    ''' Fetches only when the list is empty and nothing is typed, so a loaded list or a name typed
    ''' by hand or restored by Load is kept. A server change empties the list, which lets the next
    ''' drop-down fetch again.
    ''' </summary>
    Private Sub cboDatabases_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDatabases.DropDown

        If cboDatabases.Items.Count = 0 And cboDatabases.Text = "" Then
            GetDatabasesForConnection()
        End If

    End Sub

    ''' <summary>
    ''' Index of the connection that OK added or updated, for the caller to read after a
    ''' DialogResult of OK.
    ''' </summary>
    Public iDSPos As Integer

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim myConn As New CModel.DatasourceConnection
        ' The combo index is stored as the ConnectionType, so the combo's items must stay in the
        ' same order as that enumeration.
        myConn.ConnectionType = cboDataSourceType.SelectedIndex
        Select Case myConn.ConnectionType

            Case ConnectionType.SqlClient
                myConn.DatabaseName = cboDatabases.Text
                myConn.ServerInstance = cboServers.Text
                myConn.IntegratedSecurity = rdoWinAuth.Checked
                myConn.UserName = txtUsername.Text
                myConn.Password = txtPassword.Text
                ' Example: server SRV, database Sales and Windows authentication give the name
                ' SRV.Sales and the string Server=SRV;Database=Sales;Integrated Security=SSPI;.
                myConn.ConnectionName = cboServers.Text & "." & cboDatabases.Text
                myConn.ConnectionString = "Server=" & cboServers.Text & ";Database=" & cboDatabases.Text & ";"
                If rdoWinAuth.Checked Then
                    myConn.ConnectionString &= "Integrated Security=SSPI;"
                Else
                    myConn.ConnectionString &= "User=" & txtUsername.Text & ";Password=" & txtPassword.Text & ";"
                End If

            ' In TNS mode the alias is kept as both DatabaseName and OracleTNS, and the host
            ' fields are blanked. In basic mode OracleTNS is blanked, which is how Load later
            ' tells the two modes apart.
            Case ConnectionType.OracleClient

                myConn.ConnectionName = txtOracleConnName.Text
                myConn.ServerInstance = ""
                myConn.IntegratedSecurity = False
                myConn.UserName = txtOracleUsername.Text
                myConn.Password = txtOraclePassword.Text
                If rdoTNS.Checked Then
                    myConn.DatabaseName = txtOracleTNS.Text
                    myConn.OracleTNS = txtOracleTNS.Text
                    myConn.OracleHostName = ""
                    myConn.OraclePort = ""
                    myConn.OracleSID = ""
                    myConn.ConnectionString = "Data Source=" & txtOracleTNS.Text & ";User Id=" & myConn.UserName & ";Password=" & myConn.Password & ";Integrated Security=no;Persist Security Info=True"
                Else
                    myConn.DatabaseName = txtOracleSID.Text
                    myConn.OracleTNS = ""
                    myConn.OracleHostName = txtOracleHostname.Text
                    myConn.OraclePort = txtOraclePort.Text
                    myConn.OracleSID = txtOracleSID.Text
                    ' The SID box goes into SERVICE_NAME. Host dbhost, port 1600 and SID ORCL give
                    ' SERVER=(DESCRIPTION=(ADDRESS=(PROTOCOL=TCP)(HOST=dbhost)(PORT=1600))(CONNECT_DATA=(SERVICE_NAME=ORCL)));uid=
                    ' followed by the user and password.
                    myConn.ConnectionString = "SERVER=(DESCRIPTION=(ADDRESS=(PROTOCOL=TCP)(HOST=" & txtOracleHostname.Text & ")(PORT=" & txtOraclePort.Text & "))(CONNECT_DATA=(SERVICE_NAME=" & txtOracleSID.Text & ")));uid=" & myConn.UserName & ";pwd=" & myConn.Password & ";Persist Security Info=True"
                End If

            ' Only a TNS alias is used for this type, matching the type handler, which disables
            ' the basic option.
            Case ConnectionType.OracleOleDb
                myConn.ConnectionName = txtOracleConnName.Text
                myConn.DatabaseName = txtOracleTNS.Text
                myConn.ServerInstance = ""
                myConn.IntegratedSecurity = False
                myConn.UserName = txtOracleUsername.Text
                myConn.Password = txtOraclePassword.Text

                myConn.OracleTNS = txtOracleTNS.Text
                myConn.OracleHostName = ""
                myConn.OraclePort = ""
                myConn.OracleSID = ""
                myConn.ConnectionString = "Provider=MSDAORA;Data Source=" & txtOracleTNS.Text & ";User Id=" & myConn.UserName & ";Password=" & myConn.Password & ";Persist Security Info=True"


            ' Same fields as SqlClient, but the string names the SQLOLEDB provider and passes the
            ' database as Initial Catalog.
            Case ConnectionType.SqlServerOleDb
                myConn.DatabaseName = cboDatabases.Text
                myConn.ServerInstance = cboServers.Text
                myConn.IntegratedSecurity = rdoWinAuth.Checked
                myConn.UserName = txtUsername.Text
                myConn.Password = txtPassword.Text
                myConn.ConnectionName = cboServers.Text & "." & cboDatabases.Text
                myConn.ConnectionString = "Provider=SQLOLEDB;Server=" & cboServers.Text & ";Initial Catalog=" & cboDatabases.Text & ";"
                If rdoWinAuth.Checked Then
                    myConn.ConnectionString &= "Integrated Security=SSPI;"
                Else
                    myConn.ConnectionString &= "User=" & txtUsername.Text & ";Password=" & txtPassword.Text & ";"
                End If

            ' All three ODBC types share one panel and build the string the same way; they differ
            ' only in the stored ConnectionType.
            Case ConnectionType.SqlServerOdbc, ConnectionType.OracleOdbc, ConnectionType.JetOdbc

                ' A blank connection name falls back to the DSN name, and the text box is updated
                ' so the user sees the name used.
                If txtODBCName.Text = "" Then
                    txtODBCName.Text = txtDSNName.Text
                End If

                myConn.DatabaseName = ""
                myConn.ServerInstance = ""
                myConn.ODBCDSNName = txtDSNName.Text
                myConn.UserName = txtODBCUsername.Text
                myConn.Password = txtODBCPassword.Text
                myConn.ConnectionName = txtODBCName.Text
                If rdoODBCDSN.Checked Then
                    myConn.ConnectionString = "DSN=" & txtDSNName.Text & ";Uid=" & txtODBCUsername.Text & ";Pwd=" & txtODBCPassword.Text
                Else
                    ' In connection-string mode the typed string gets ;Uid= and ;Pwd= appended;
                    ' Load cuts at the last ;Uid= to recover the typed part.
                    myConn.ConnectionString = txtODBCConnectionString.Text & ";Uid=" & txtODBCUsername.Text & ";Pwd=" & txtODBCPassword.Text
                End If

        End Select

        myConn.AutoConnect = chkAutoConnect.Checked
        Dim ExitSub As Boolean = False

        ' Only a new source is checked for a name clash, and the first match wins. An edit keeps
        ' its own index even if its new name equals another entry's.
        If EditMode = False Then
            'Look for an existing datasource with the same name
            For i As Integer = 0 To MyModel.DatasourceConnections.Count - 1
                If MyModel.DatasourceConnections(i).ConnectionName = myConn.ConnectionName Then
                    EditIndex = i
                    Exit For
                End If
            Next
            If EditIndex >= 0 Then
                ' Choosing OK in this box falls through to the replace branch with the matched
                ' index.
                Select Case MsgBox("An existing datasource with this connection name already exists, and will be updated with these new connection settings.", MsgBoxStyle.Information + vbOKCancel, "Update Exiting Datasource?")
                    Case MsgBoxResult.Cancel
                        ' The match is forgotten, so that OK with another name adds a new entry.
                        EditIndex = -1
                        Exit Sub
                End Select
            End If
        End If

        ' The replacement keeps the entry's position, so the tree node at the same index under the
        ' first root node must belong to it.
        If EditIndex >= 0 Then
            'Editing Datasource
            MyModel.DatasourceConnections(EditIndex) = Nothing
            ' The list slot gets the result of CloneObject, while the add branch below stores
            ' myConn itself.
            MyModel.DatasourceConnections(EditIndex) = CloneObject(myConn)
            ' The node loses its child nodes and gets image 23 and Tag 50, the same tag value the
            ' add branch passes to AddTreeViewNode.
            FModeller.treeDatabase.Nodes(0).Nodes(EditIndex).Nodes.Clear()
            FModeller.treeDatabase.Nodes(0).Nodes(EditIndex).Text = myConn.ConnectionName
            FModeller.treeDatabase.Nodes(0).Nodes(EditIndex).ImageIndex = 23
            FModeller.treeDatabase.Nodes(0).Nodes(EditIndex).SelectedImageIndex = 23
            FModeller.treeDatabase.Nodes(0).Nodes(EditIndex).Tag = 50

            iDSPos = EditIndex
            ExitSub = True
        End If

        If ExitSub = False Then
            'Add New Datasource
            MyModel.DatasourceConnections.Add(myConn)
            ' The entry is appended, so its index is the last one. The tree node is added under
            ' the same root, which keeps the two orders aligned.
            iDSPos = MyModel.DatasourceConnections.Count - 1
            FModeller.AddTreeViewNode(FModeller.treeDatabase.Nodes(0).Nodes, MyModel.DatasourceConnections(iDSPos).ConnectionName, 50, MyModel.DatasourceConnections(iDSPos).ConnectionName, MyModel.DatasourceConnections(iDSPos).ConnectionString)
        End If

        ' Marks the model as changed and closes with OK, the signal for the caller to read iDSPos.
        MyModel.ModelChanged = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Handled only on the SQL Server radio but reads rdoWinAuth, so it relies on the two radios
    ''' switching together. The credential boxes are read-only while Windows authentication is on.
    ''' </summary>
    Private Sub rdoSQLServerAuth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSQLServerAuth.CheckedChanged
        txtPassword.ReadOnly = rdoWinAuth.Checked
        txtUsername.ReadOnly = rdoWinAuth.Checked
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Last connection string built by a test; btnTest shows it in lblConnString after any test.
    ''' </summary>
    Private ConnString As String
    ''' <summary>
    ''' sqlConn is recreated for each database listing. The connections named with DB are kept
    ''' between tests and closed at the start of the next test.
    ''' </summary>
    Private sqlConn As SqlClient.SqlConnection
    Private sqlDB As New SqlClient.SqlConnection
    Private oracleConn As OracleClient.OracleConnection
    Private oracleDB As New OracleClient.OracleConnection
    Private OleDBConnection As OleDb.OleDbConnection
    ' Made when an OLE DB connection is tested: Mono's OleDbConnection throws as it is made, and
    ' made here it would stop the dialog from opening.
    Private OleDBDB As OleDb.OleDbConnection
    Private OdbcConnection As Odbc.OdbcConnection
    Private OdbcDB As New Odbc.OdbcConnection

    ''' <summary>
    ''' Adds back the connection-string tab that Load removes, runs the test for the selected type
    ''' and shows the string built, whether or not the open succeeded.
    ''' </summary>
    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        TabControl1.Controls.Add(Me.tabConnString)
        Me.Cursor = Cursors.WaitCursor
        Select Case cboDataSourceType.SelectedIndex
            Case ConnectionType.OracleClient
                TestOracleConnection()
            Case ConnectionType.SqlClient
                TestSqlConnection()
            Case ConnectionType.SqlServerOleDb, ConnectionType.OracleOleDb
                TestOleDBConnection()
            Case ConnectionType.SqlServerOdbc, ConnectionType.OracleOdbc, ConnectionType.JetOdbc
                TestOdbcConnection()
        End Select
        lblConnString.Text = ConnString
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the same SqlClient string as OK, opens it, copies it to the clipboard on success and
    ''' then closes it. On failure the message is shown and the connection is left as it is.
    ''' </summary>
    Private Sub TestSqlConnection()

        If sqlDB Is Nothing = False Then
            sqlDB.Close()
        End If

        ConnString = "Server=" & cboServers.Text & ";Database=" & cboDatabases.Text & ";"

        If rdoWinAuth.Checked Then
            ConnString &= "Integrated Security=SSPI;"
        Else
            ConnString &= "User=" & txtUsername.Text & ";Password=" & txtPassword.Text & ";"
        End If

        Try
            sqlDB.ConnectionString = ConnString
            sqlDB.Open()
            Clipboard.SetText(ConnString)
            MsgBox("Connection to database was successful.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Success")
        Catch err As Exception
            MsgBox(err.Message)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        sqlDB.Close()

    End Sub

    ''' <summary>
    ''' Same steps as the SQL test; the strings follow OK's, except that they leave out Persist
    ''' Security Info.
    ''' </summary>
    Private Sub TestOracleConnection()

        If oracleDB Is Nothing = False Then
            oracleDB.Close()
        End If

        If rdoTNS.Checked Then
            ConnString = "Data Source=" & txtOracleTNS.Text & ";User Id=" & txtOracleUsername.Text & ";Password=" & txtOraclePassword.Text & ";Integrated Security=no;"
        Else
            ConnString = "SERVER=(DESCRIPTION=(ADDRESS=(PROTOCOL=TCP)(HOST=" & txtOracleHostname.Text & ")(PORT=" & txtOraclePort.Text & "))(CONNECT_DATA=(SERVICE_NAME=" & txtOracleSID.Text & ")));uid=" & txtOracleUsername.Text & ";pwd=" & txtOraclePassword.Text & ";"
        End If

        Try
            oracleDB.ConnectionString = ConnString
            oracleDB.Open()
            Clipboard.SetText(ConnString)
            MsgBox("Connection to database was successful.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Success")
        Catch err As Exception
            MsgBox(err.Message)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        oracleDB.Close()

    End Sub

    ''' <summary>
    ''' The SQL Server string here names the SQLNCLI10 provider and puts Initial Catalog after the
    ''' credentials.
    ''' </summary>
    Private Sub TestOleDBConnection()

        If OleDBDB Is Nothing = False Then
            OleDBDB.Close()
        End If

        Try

            Select Case cboDataSourceType.SelectedIndex
                Case ConnectionType.OracleOleDb
                    ConnString = "Provider=MSDAORA;Data Source=" & txtOracleTNS.Text & ";User Id=" & txtOracleUsername.Text & ";Password=" & txtOraclePassword.Text & ";"
                Case ConnectionType.SqlServerOleDb
                    ConnString = "Server=" & cboServers.Text & ";"
                    If rdoWinAuth.Checked Then
                        ConnString &= "Integrated Security=SSPI;"
                    Else
                        ConnString &= "User=" & txtUsername.Text & ";Password=" & txtPassword.Text & ";"
                    End If
                    ' Windows authentication, server SRV and database Sales give
                    ' Provider=SQLNCLI10;Server=SRV;Integrated Security=SSPI;Initial Catalog =
                    ' Sales;.
                    ConnString = "Provider=SQLNCLI10;" & ConnString & "Initial Catalog = " & cboDatabases.Text & ";"
            End Select
            If OleDBDB Is Nothing Then OleDBDB = New OleDb.OleDbConnection
            OleDBDB.ConnectionString = ConnString
            OleDBDB.Open()
            Clipboard.SetText(ConnString)
            MsgBox("Connection to database was successful.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Success")
        Catch err As Exception
            MsgBox(err.Message)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        OleDBDB.Close()

    End Sub

    ''' <summary>
    ''' Builds the DSN string or the typed string with credentials, here ending in a semicolon, then
    ''' opens and closes it like the other tests.
    ''' </summary>
    Private Sub TestOdbcConnection()

        If OdbcDB Is Nothing = False Then
            OdbcDB.Close()
        End If

        If rdoODBCDSN.Checked Then
            ConnString = "DSN=" & txtDSNName.Text & ";Uid=" & txtODBCUsername.Text & ";Pwd=" & txtODBCPassword.Text & ";"
        Else
            ConnString = txtODBCConnectionString.Text & ";Uid=" & txtODBCUsername.Text & ";Pwd=" & txtODBCPassword.Text & ";"
        End If

        Try
            OdbcDB.ConnectionString = ConnString
            OdbcDB.Open()
            Clipboard.SetText(ConnString)
            MsgBox("Connection to database was successful.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Success")
        Catch err As Exception
            MsgBox(err.Message)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        OdbcDB.Close()

    End Sub


    Private Sub cboServers_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboServers.DropDown

        If cboServers.Items.Count = 0 And cboServers.Text = "" Then
            GetServers()
        End If

    End Sub

    ''' <summary>
    ''' Any server change makes the listed databases stale; clearing them lets the database
    ''' drop-down fetch again.
    ''' </summary>
    Private Sub cboServers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboServers.SelectedIndexChanged

        cboDatabases.Items.Clear()
        cboDatabases.Text = ""

    End Sub

    ''' <summary>
    ''' TextChanged also fires when Load sets the server text, which is why Load sets the server
    ''' before the database.
    ''' </summary>
    Private Sub cboServers_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboServers.TextChanged

        cboDatabases.Items.Clear()
        cboDatabases.Text = ""

    End Sub

    ''' <summary>
    ''' Shows the controls for the type. SQL Server types use the base controls, Oracle types the
    ''' Oracle panel with TNS mode preselected, and ODBC types the ODBC panel in DSN mode.
    ''' </summary>
    Private Sub cboDataSourceType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDataSourceType.SelectedIndexChanged
        Select Case cboDataSourceType.SelectedIndex
            Case ConnectionType.SqlClient

                pnlOracle.Visible = False
                pnlODBC.Visible = False

            Case ConnectionType.SqlServerOleDb

                pnlOracle.Visible = False
                pnlODBC.Visible = False

            Case ConnectionType.OracleClient


                pnlOracle.Visible = True
                pnlODBC.Visible = False
                rdoBasic.Checked = False
                txtOracleTNS.Enabled = True
                txtOracleSID.Enabled = False
                txtOraclePort.Enabled = False
                txtOracleHostname.Enabled = False
                rdoBasic.Enabled = True

            Case ConnectionType.OracleOleDb

                pnlOracle.Visible = True
                pnlODBC.Visible = False
                ' For OLE DB to Oracle, basic mode is disabled, so only the TNS alias can be
                ' entered.
                rdoBasic.Checked = False
                rdoBasic.Enabled = False
                txtOracleTNS.Enabled = True
                txtOracleSID.Enabled = False
                txtOraclePort.Enabled = False
                txtOracleHostname.Enabled = False

            Case ConnectionType.SqlServerOdbc, ConnectionType.OracleOdbc, ConnectionType.JetOdbc
                pnlOracle.Visible = False
                pnlODBC.Visible = True
                rdoODBCDSN.Checked = True
                txtDSNName.Enabled = True
                txtODBCConnectionString.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' The TNS and basic radios are kept opposite in code, and only the fields of the chosen mode
    ''' are enabled.
    ''' </summary>
    Private Sub rdoTNS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoTNS.CheckedChanged
        If rdoTNS.Checked Then
            rdoBasic.Checked = False
            txtOracleTNS.Enabled = True
            txtOracleSID.Enabled = False
            txtOraclePort.Enabled = False
            txtOracleHostname.Enabled = False
        Else
            rdoBasic.Checked = True
            txtOracleTNS.Enabled = False
            txtOracleSID.Enabled = True
            txtOraclePort.Enabled = True
            txtOracleHostname.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Removes the second tab page until a test adds tabConnString back. A new source then starts
    ''' on the first type; an edit fills the controls from EditConn.
    ''' </summary>
    Private Sub FDatasource_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TabControl1.Controls.Remove(Me.TabControl1.TabPages(1))
        Select Case EditMode
            Case False

                cboDataSourceType.SelectedIndex = 0


            Case True

                Me.Text = "Edit Connection " & EditConn.ConnectionName

                ' Setting the type first runs its handler, which resets the radios and enabled
                ' fields; the values set afterwards override those defaults.
                cboDataSourceType.SelectedIndex = EditConn.ConnectionType

                Select Case EditConn.ConnectionType
                    Case ConnectionType.SqlClient
                        'Set Database Connection
                        cboServers.Text = EditConn.ServerInstance
                        cboDatabases.Text = EditConn.DatabaseName
                        rdoWinAuth.Checked = EditConn.IntegratedSecurity
                        rdoSQLServerAuth.Checked = Not EditConn.IntegratedSecurity
                        txtUsername.Text = EditConn.UserName
                        txtPassword.Text = EditConn.Password
                    Case ConnectionType.OracleClient
                        'Oracle
                        txtOracleConnName.Text = EditConn.ConnectionName
                        txtOracleUsername.Text = EditConn.UserName
                        txtOraclePassword.Text = EditConn.Password
                        ' A non-empty OracleTNS marks TNS mode, since OK blanks it in basic mode.
                        ' In basic mode DatabaseName and OracleSID both hold the SID, so both
                        ' writes to txtOracleSID give the same text.
                        If EditConn.OracleTNS <> "" Then
                            rdoTNS.Checked = True
                            txtOracleTNS.Text = EditConn.OracleTNS
                        Else
                            rdoBasic.Checked = True
                            txtOracleSID.Text = EditConn.DatabaseName
                            txtOracleHostname.Text = EditConn.OracleHostName
                            txtOraclePort.Text = EditConn.OraclePort
                            txtOracleSID.Text = EditConn.OracleSID
                        End If
                    Case ConnectionType.OracleOleDb
                        'Oracle
                        txtOracleConnName.Text = EditConn.ConnectionName
                        txtOracleTNS.Text = EditConn.DatabaseName
                        txtOracleUsername.Text = EditConn.UserName
                        txtOraclePassword.Text = EditConn.Password
                        txtOracleTNS.Text = EditConn.OracleTNS
                    Case ConnectionType.SqlServerOleDb
                        'Set Database Connection
                        cboServers.Text = EditConn.ServerInstance
                        cboDatabases.Text = EditConn.DatabaseName
                        ' IntegratedSecurity is not read for this type; a stored user name alone
                        ' selects SQL Server authentication.
                        If EditConn.UserName <> "" Then
                            rdoSQLServerAuth.Checked = True
                            txtUsername.Text = EditConn.UserName
                            txtPassword.Text = EditConn.Password
                        End If
                    Case ConnectionType.SqlServerOdbc, ConnectionType.OracleOdbc, ConnectionType.JetOdbc
                        txtDSNName.Text = EditConn.ODBCDSNName
                        txtODBCUsername.Text = EditConn.UserName
                        txtODBCPassword.Text = EditConn.Password
                        txtODBCName.Text = EditConn.ConnectionName
                        ' A source made from a connection string has no DSN name; its string is the
                        ' saved one without the Uid and Pwd that OK appends.
                        If EditConn.ODBCDSNName = "" Then
                            rdoODBCConnectionString.Checked = True
                            ' For Driver=X;Dbq=a.mdb;Uid=u;Pwd=p, the last ;Uid= starts at
                            ' position 19, so the first 18 characters, Driver=X;Dbq=a.mdb, go back
                            ' into the box.
                            txtODBCConnectionString.Text = Microsoft.VisualBasic.Left(EditConn.ConnectionString, InStrRev(EditConn.ConnectionString, ";Uid=") - 1)
                        End If
                End Select

        End Select
        ' EditConn is Nothing for a new source, so the check box keeps its designer value.
        If EditConn IsNot Nothing Then
            chkAutoConnect.Checked = EditConn.AutoConnect
        End If

    End Sub

    ''' <summary>
    ''' Keeps the DSN and connection-string radios opposite and enables only the box for the chosen
    ''' mode.
    ''' </summary>
    Private Sub rdoODBCDSN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoODBCDSN.CheckedChanged
        If rdoODBCDSN.Checked Then
            rdoODBCConnectionString.Checked = False
            txtODBCConnectionString.Enabled = False
            txtDSNName.Enabled = True
        Else
            rdoODBCConnectionString.Checked = True
            txtODBCConnectionString.Enabled = True
            txtDSNName.Enabled = False
        End If
    End Sub

End Class
