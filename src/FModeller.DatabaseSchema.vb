' Fills the database browser tree lazily when a node is selected. A database node gets its tables
' grouped under schema nodes, and a views node gets its views grouped the same way. A table or
' view node gets one child per column, carrying type, key and nullability text. The provider type
' stored on the matching DatabaseConnections entry decides which metadata source is used (a
' GetSchema collection, a catalog query or a reader's schema table) and which field names are
' read. A node is loaded only while it has no children, so a later selection reuses what was
' built; provider errors are shown in a message box and leave whatever nodes were already added.
Imports System.Text
Imports ICSharpCode.TextEditor
Imports ICSharpCode.TextEditor.Actions
Partial Public Class FModeller
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every selection in treeDatabase. The node's Tag, a NodeType value, picks which level
    ''' is loaded. The wait cursor set first is put back only after the chosen branch and the
    ''' optional expand have run.
    ''' </summary>
    Private Sub treeDatabase_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeDatabase.AfterSelect
        Me.Cursor = Cursors.WaitCursor

        ' Tags other than Database, DatabaseTable, DatabaseView and DatabaseViews load nothing and
        ' go straight to the auto-expand step.
        Select Case e.Node.Tag
            Case NodeType.Database
                ' Only an empty database node is queried, so tables are fetched once per node. If
                ' the collection has no matching rows, the node stays empty and is queried again
                ' on the next selection.
                If e.Node.Nodes.Count = 0 Then
                    ' The database node's parent text names the connection, and the index found
                    ' here is used for every DatabaseConnections lookup in this branch.
                    Dim iDbcNumber As Integer = GetDatabaseConnectionIndexFromDatabaseConnections(e.Node.Parent.Text)
                    ' schemaNode is only used to read the Index of a schema node just added; its
                    ' starting value is overwritten before any read.
                    Dim schemaNode As Windows.Forms.TreeNode = e.Node
                    Try
                        ' GetSchema("Tables") returns the provider's own metadata collection,
                        ' whose field names differ per provider, which is why each case below
                        ' reads different fields.
                        Dim dtSchema As DataTable = DatabaseConnections(iDbcNumber).Connection.GetSchema("Tables")
                        Select Case DatabaseConnections(iDbcNumber).ConnectionType
                            Case ConnectionType.SqlClient
                                For Each r As DataRow In dtSchema.Rows
                                    ' Only rows typed BASE TABLE are listed, so views that
                                    ' SqlClient also reports in this collection are left to the
                                    ' DatabaseViews branch.
                                    If r("table_type") = "BASE TABLE" Then
                                        ' FindChildIndexInNodes gives -1 when no child of the
                                        ' database node has this schema text; a schema node is
                                        ' then added and its index used, so each schema appears
                                        ' once. For rows dbo.A, sales.B, dbo.C the tree gets dbo
                                        ' holding A and C, and sales holding B.
                                        Dim i As Integer = FindChildIndexInNodes(e.Node, r("table_schema").ToString)
                                        If i = -1 Then
                                            schemaNode = AddTreeViewNode(e.Node.Nodes, CType(r("table_schema"), String), NodeType.DatabaseSchema, "", "")
                                            i = schemaNode.Index
                                        End If
                                        ' Tables are added as DatabaseTable nodes, which the table
                                        ' branch below expands into columns when they are
                                        ' selected.
                                        AddTreeViewNode(e.Node.Nodes(i).Nodes, r("table_Name"), NodeType.DatabaseTable, "", "")
                                    End If
                                Next
                            Case ConnectionType.OracleClient
                                ' Oracle rows get no table-type filter here; every row is grouped
                                ' under its OWNER.
                                For Each r As DataRow In dtSchema.Rows
                                    Dim i As Integer = FindChildIndexInNodes(e.Node, r("OWNER").ToString)
                                    If i = -1 Then
                                        schemaNode = AddTreeViewNode(e.Node.Nodes, CType(r("OWNER"), String), NodeType.DatabaseSchema, "", "")
                                        i = schemaNode.Index
                                    End If
                                    AddTreeViewNode(e.Node.Nodes(i).Nodes, r("TABLE_NAME"), NodeType.DatabaseTable, "", "")
                                Next
                            Case ConnectionType.OracleOleDb, ConnectionType.SqlServerOleDb
                                ' Both OLE DB providers expose table_schema and TABLE_NAME, so one
                                ' loop serves them.
                                For Each r As DataRow In dtSchema.Rows
                                    ' Rows whose schema is DBNull are skipped, so tables without a
                                    ' schema are not shown for the OLE DB sources.
                                    If r("table_schema") IsNot DBNull.Value Then
                                        Dim i As Integer = FindChildIndexInNodes(e.Node, r("table_schema").ToString)
                                        If i = -1 Then
                                            schemaNode = AddTreeViewNode(e.Node.Nodes, CType(r("table_schema"), String), NodeType.DatabaseSchema, "", "")
                                            i = schemaNode.Index
                                        End If
                                        AddTreeViewNode(e.Node.Nodes(i).Nodes, r("TABLE_NAME"), NodeType.DatabaseTable, "", "")
                                    End If
                                Next
                            Case ConnectionType.SqlServerOdbc
                                For Each r As DataRow In dtSchema.Rows
                                    ' The ODBC collection spells the schema field table_schem, and
                                    ' rows where it is null are skipped.
                                    If r("table_schem") IsNot DBNull.Value Then
                                        Dim i As Integer = FindChildIndexInNodes(e.Node, r("table_schem").ToString)
                                        If i = -1 Then
                                            schemaNode = AddTreeViewNode(e.Node.Nodes, CType(r("table_schem"), String), NodeType.DatabaseSchema, "", "")
                                            i = schemaNode.Index
                                        End If
                                        AddTreeViewNode(e.Node.Nodes(i).Nodes, r("TABLE_NAME"), NodeType.DatabaseTable, "", "")
                                    End If
                                Next
                            Case ConnectionType.OracleOdbc
                                For Each r As DataRow In dtSchema.Rows
                                    ' ODBC for Oracle groups tables by table_owner.
                                    If r("table_owner") IsNot DBNull.Value Then
                                        Dim i As Integer = FindChildIndexInNodes(e.Node, r("table_owner").ToString)
                                        If i = -1 Then
                                            schemaNode = AddTreeViewNode(e.Node.Nodes, CType(r("table_owner"), String), NodeType.DatabaseSchema, "", "")
                                            i = schemaNode.Index
                                        End If
                                        AddTreeViewNode(e.Node.Nodes(i).Nodes, r("TABLE_NAME"), NodeType.DatabaseTable, "", "")
                                    End If
                                Next
                            Case ConnectionType.JetOdbc
                                For Each r As DataRow In dtSchema.Rows
                                    ' Jet has no schemas, so tables are grouped under their
                                    ' TABLE_TYPE value instead.
                                    If r("TABLE_TYPE") IsNot DBNull.Value Then
                                        Dim i As Integer = FindChildIndexInNodes(e.Node, r("TABLE_TYPE").ToString)
                                        If i = -1 Then
                                            schemaNode = AddTreeViewNode(e.Node.Nodes, CType(r("TABLE_TYPE"), String), NodeType.DatabaseSchema, "", "")
                                            i = schemaNode.Index
                                        End If
                                        AddTreeViewNode(e.Node.Nodes(i).Nodes, r("TABLE_NAME"), NodeType.DatabaseTable, "", "")
                                    Else
                                        ' A row with no table type is added straight under the
                                        ' database node, with no grouping node above it.
                                        AddTreeViewNode(e.Node.Nodes, r("TABLE_NAME"), NodeType.DatabaseTable, "", "")
                                    End If
                                Next
                        End Select
                    Catch ex As Exception
                        ' An error ends the loop, but nodes already added stay, so the database
                        ' node is no longer empty and will not be reloaded on later selections.
                        MsgBox(ex.Message)
                    End Try
                End If
            Case NodeType.DatabaseTable, NodeType.DatabaseView
                ' Views are tagged DatabaseTable by the DatabaseViews branch, so both tables and
                ' views reach this code; their columns are built once, while the node has no
                ' children.
                If e.Node.Nodes.Count = 0 Then 'build table metadata
                    'build select with first rows to get column metadata
                    'bool true -> primary key
                    'add -  column name tree view - with icon for PK tables 
                    'add -  info for each column (data type, size, nullable)
                    Dim objectBrackets As String = "[" & e.Node.Parent.Text.Replace("]", "]]") & "].[" & e.Node.Text.Replace("]", "]]") & "]"
                    ' A table node sits under a schema node, which sits under the Database or
                    ' Views node; the third parent up is the node whose text identifies the
                    ' connection.
                    Dim ConnectionNumber As Integer = GetDatabaseConnectionIndexFromTree(e.Node.Parent.Parent.Parent.Text) 'mais um pois tem Provider

                    Select Case DatabaseConnections(ConnectionNumber).ConnectionType
                        Case ConnectionType.SqlClient
                            'get primary key
                            'http://www.dotnetfunda.com/articles/show/638/data-access-using-reader
                            Try
                                ' A one-row select is run only for its metadata: with
                                ' CommandBehavior.KeyInfo the reader's schema table includes
                                ' IsKey, so key columns are flagged without a separate catalog
                                ' query.
                                Dim cmd As New SqlClient.SqlCommand
                                cmd.Connection = DatabaseConnections(ConnectionNumber).Connection
                                cmd.CommandText = "SELECT top 1 * FROM " & objectBrackets
                                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader(CommandBehavior.KeyInfo)
                                ' Each row of the schema table describes one result column, in
                                ' select order.
                                Dim tblSchema As DataTable = dr.GetSchemaTable
                                Dim info As String
                                Dim columnName As String
                                Dim columnNameFull As String
                                Dim columnNameWithoutBrackets As String
                                For Each tblSchemaRow As DataRow In tblSchema.Rows
                                    columnName = CType(tblSchemaRow("ColumnName"), String)
                                    ' info is built as "(PK, type (size), null or not null)"; a
                                    ' non-null nvarchar key of size 50 gives "(PK, nvarchar (50),
                                    ' not null)".
                                    info = "("
                                    If CType(tblSchemaRow("iskey"), Boolean) Then
                                        info = info & "PK, "
                                    End If
                                    info = info & tblSchemaRow.Item("DataTypeName")
                                    Select Case tblSchemaRow.Item("DataTypeName")
                                        ' Only the four character types show a size; every other
                                        ' type shows its bare name.
                                        Case "char", "varchar", "nvarchar", "nchar"
                                            info = info & " (" & tblSchemaRow.Item("columnsize") & ")"
                                    End Select
                                    If Not CType(tblSchemaRow("AllowDBNull"), Boolean) Then
                                        info = info & ", not null)"
                                    Else
                                        info = info & ", null)"
                                    End If
                                    ' tblSchema is a separate DataTable, so the loop keeps running
                                    ' after the reader closes. Closing frees the connection for
                                    ' other commands, and later calls in the loop hit an already
                                    ' closed reader.
                                    dr.Close()
                                    ' The bare name is kept for the dotted path before the display
                                    ' text may get info appended.
                                    columnNameWithoutBrackets = columnName
                                    ' With ShowColumnMetadata on, the node text repeats info after
                                    ' the name; info is passed as the node's fourth argument in
                                    ' either case.
                                    If My.Settings.ShowColumnMetadata Then
                                        columnName = columnName & " " & info
                                    End If
                                    ' The dotted path joins the connection's Database, the schema
                                    ' node text, the table text and the bare column name, e.g.
                                    ' Sales.dbo.Orders.OrderId.
                                    columnNameFull = DatabaseConnections(ConnectionNumber).Database & "." & e.Node.Parent.Text & "." & e.Node.Text & "." & columnNameWithoutBrackets
                                    ' Key columns get the DatabasePKColumn node type so they stand
                                    ' apart from plain DatabaseColumn nodes.
                                    If CType(tblSchemaRow("iskey"), Boolean) Then
                                        AddTreeViewNode(e.Node.Nodes, columnName, NodeType.DatabasePKColumn, info, columnNameFull)
                                    Else
                                        AddTreeViewNode(e.Node.Nodes, columnName, NodeType.DatabaseColumn, info, columnNameFull)
                                    End If
                                Next
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try

                        Case ConnectionType.OracleClient
                            ' No key information is read for Oracle, so every column here becomes
                            ' a plain DatabaseColumn node.
                            Try
                                ' Restrictions for the Oracle "Columns" collection: the owner, which
                                ' is the schema node above the table, and the table name; Nothing
                                ' leaves the column unfiltered.
                                Dim params() As String = {e.Node.Parent.Text, e.Node.Text, Nothing}
                                Dim dtSchema As DataTable = DatabaseConnections(ConnectionNumber).Connection.GetSchema("Columns", params)
                                Dim info As String
                                Dim columnName As String
                                Dim columnNameWithoutBrackets As String
                                Dim columnNameFull As String
                                For Each tblSchemaRow As DataRow In dtSchema.Rows
                                    ' Each row of the filtered Columns collection describes one
                                    ' column of this owner's table.
                                    columnName = CType(tblSchemaRow("Column_Name"), String)
                                    info = "("
                                    info = info & tblSchemaRow.Item("DATATYPE")
                                    ' DATATYPE above and DataType here name the same field;
                                    ' DataRow lookup by column name falls back to a
                                    ' case-insensitive match.
                                    Select Case tblSchemaRow.Item("DataType")
                                        Case "CHAR", "VARCHAR", "VARCHAR2", "NCHAR", "NVARCHAR2"
                                            info = info & " (" & tblSchemaRow.Item("LENGTH") & ")"
                                        Case "NUMBER"
                                            ' NUMBER shows precision and scale joined by a dot,
                                            ' e.g. "(NUMBER (10.2), NOT NULL)"; when PRECISION is
                                            ' empty the bare NUMBER is kept.
                                            If tblSchemaRow.Item("PRECISION").ToString <> "" Then
                                                info = info & " (" & tblSchemaRow.Item("PRECISION") & "." & tblSchemaRow.Item("SCALE") & ")"
                                            End If
                                    End Select
                                    ' NULLABLE holds Y for nullable columns; any other value is
                                    ' shown as NOT NULL.
                                    If tblSchemaRow.Item("NULLABLE") = "Y" Then
                                        info = info & ", NULL)"
                                    Else
                                        info = info & ", NOT NULL)"
                                    End If
                                    columnNameWithoutBrackets = columnName
                                    If My.Settings.ShowColumnMetadata Then
                                        columnName = columnName & " " & info
                                    End If
                                    columnNameFull = DatabaseConnections(ConnectionNumber).Database & "." & e.Node.Parent.Text & "." & e.Node.Text & "." & columnNameWithoutBrackets
                                    AddTreeViewNode(e.Node.Nodes, columnName, NodeType.DatabaseColumn, info, columnNameFull)
                                Next
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                        Case ConnectionType.OracleOleDb
                            ' The Oracle data dictionary is queried directly here instead of
                            ' GetSchema, which also brings each column's comment for the tooltip.
                            Try
                                Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
                                cmd.Connection = DatabaseConnections(ConnectionNumber).Connection
                                ' The query's select list fixes the field positions read below: 0
                                ' name, 1 type, 2 length, 3 precision, 4 scale, 5 nullable flag, 6
                                ' comment. order by column_id keeps the nodes in the table's
                                ' column order.
                                cmd.CommandText = "select a.column_name, data_type,data_length, data_precision, data_scale, nullable, c.comments " &
                                    " from all_tab_cols a , all_col_comments c where a.owner = ? and a.table_name = ? and  a.owner = c.owner And a.table_name = c.table_name And a.column_name = c.column_name  order by column_id"
                                ' OLE DB binds ? markers by position, not by these names, so the
                                ' owner must be added before table_name.
                                cmd.Parameters.AddWithValue("owner", e.Node.Parent.Text)
                                cmd.Parameters.AddWithValue("table_name", e.Node.Text)
                                Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader
                                Dim info As String
                                Dim columnName As String
                                Dim columnNameWithoutBrackets As String
                                Dim columnNameFull, columnTooltip As String
                                While dr.Read()
                                    columnName = dr.GetString(0)
                                    info = "("
                                    info = info & dr.GetString(1)
                                    Select Case dr.GetString(1)
                                        Case "CHAR", "VARCHAR", "VARCHAR2", "NCHAR", "NVARCHAR2"
                                            ' Character types show data_length, e.g. VARCHAR2 with
                                            ' length 30 becomes "(VARCHAR2 (30)".
                                            info = info & " (" & dr.GetValue(2) & ")"
                                        Case "NUMBER"
                                            ' A null precision reads as empty text, so the type
                                            ' stays a bare NUMBER; otherwise precision 10 and
                                            ' scale 2 give "NUMBER (10.2)".
                                            If dr.GetValue(3).ToString <> "" Then
                                                info = info & " (" & dr.GetValue(3).ToString & "." & dr.GetValue(4).ToString & ")"
                                            End If
                                    End Select

                                    ' The dictionary's nullable field holds Y or N; anything but Y
                                    ' is shown as NOT NULL.
                                    If dr.GetString(5) = "Y" Then
                                        info = info & ", NULL)"
                                    Else
                                        info = info & ", NOT NULL)"
                                    End If

                                    columnNameWithoutBrackets = columnName
                                    If My.Settings.ShowColumnMetadata Then
                                        columnName = columnName & " " & info
                                    End If

                                    columnNameFull = DatabaseConnections(ConnectionNumber).Database & "." & e.Node.Parent.Text & "." & e.Node.Text & "." & columnNameWithoutBrackets

                                    ' A null comment reads as empty text and the tooltip is just
                                    ' info; otherwise the comment comes first, e.g. "Order key
                                    ' (NUMBER (10.0), NOT NULL)".
                                    columnTooltip = dr.GetValue(6).ToString
                                    If columnTooltip <> "" Then
                                        columnTooltip = columnTooltip & " " & info
                                    Else
                                        columnTooltip = info
                                    End If
                                    AddTreeViewNode(e.Node.Nodes, columnName, NodeType.DatabaseColumn, columnTooltip, columnNameFull)
                                End While
                                ' Closing the reader after the last row frees the connection for
                                ' the next command.
                                dr.Close()
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                        Case ConnectionType.SqlServerOleDb
                            Try
                                ' Columns are read from the SQL Server sys catalog views rather
                                ' than GetSchema, so the MS_Description text can feed the tooltip.
                                Dim cmd As New OleDb.OleDbCommand
                                cmd.Connection = DatabaseConnections(ConnectionNumber).Connection
                                ' The join with sys.extended_properties is a left join on
                                ' MS_Description, so a column without that property is listed
                                ' with no comment. The parameters are positional: schema first,
                                ' then table.
                                cmd.CommandText = "select c.name as column_name, " &
                                    " st.name as data_type, c.max_length as data_length, c.precision as data_precision, c.scale as data_scale, c.is_nullable as nullable, ep.value as comments" &
                                    " from sys.tables t, sys.schemas sc, sys.types st, sys.columns c left join sys.extended_properties ep on c.column_id = ep.minor_id and c.object_id = ep.major_id and ep.name = 'MS_Description' and ep.class_desc = 'OBJECT_OR_COLUMN' " & _
                                    "                                where(c.object_id = t.object_id) and t.schema_id = sc.schema_id and c.user_type_id= st.user_type_id and c.system_type_id = st.system_type_id and sc.name = ? and t.name = ? "
                                cmd.Parameters.AddWithValue("schema_name", e.Node.Parent.Text)
                                cmd.Parameters.AddWithValue("table_name", e.Node.Text)
                                Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader
                                Dim info As String
                                Dim columnName As String, columnNameFull As String
                                Dim columnNameWithoutBrackets As String

                                While dr.Read()
                                    ' Field positions follow the select list: 0 name, 1 type, 2
                                    ' max_length, 3 precision, 4 scale, 5 is_nullable, 6
                                    ' description.
                                    columnName = dr.GetString(0)
                                    info = "("
                                    info = info & dr.GetString(1)
                                    ' UCase lets the type names match whatever case sys.types
                                    ' returns.
                                    Select Case UCase(dr.GetString(1))
                                        Case "CHAR", "VARCHAR"
                                            info = info & " (" & dr.GetValue(2) & ")"
                                        Case "NCHAR", "NVARCHAR"
                                            ' max_length counts bytes and nchar/nvarchar use two
                                            ' bytes per character, so a max_length of 100 shows as
                                            ' (50); the / operator yields a Double, which prints
                                            ' as 50.
                                            info = info & " (" & dr.GetValue(2) / 2 & ")"
                                    End Select
                                    ' is_nullable is a bit, read as 1 or as True for nullable
                                    ' columns.
                                    If CBool(dr.GetValue(5)) Then
                                        info = info & ", NULL)"
                                    Else
                                        info = info & ", NOT NULL)"
                                    End If

                                    columnNameWithoutBrackets = columnName
                                    If My.Settings.ShowColumnMetadata Then
                                        columnName = columnName & " " & info
                                    End If

                                    columnNameFull = DatabaseConnections(ConnectionNumber).Database & "." & e.Node.Parent.Text & "." & e.Node.Text & "." & columnNameWithoutBrackets

                                    ' A column without a description gives empty text here, so the
                                    ' tooltip falls back to info alone; otherwise the description
                                    ' is followed by info.
                                    Dim columnTooltip As String = dr.GetValue(6).ToString
                                    If columnTooltip <> "" Then
                                        columnTooltip = columnTooltip & " " & info
                                    Else
                                        columnTooltip = info
                                    End If

                                    AddTreeViewNode(e.Node.Nodes, columnName, NodeType.DatabaseColumn, columnTooltip, columnNameFull)
                                End While
                                ' Closing the reader after the loop releases the connection for
                                ' the next command.
                                dr.Close()

                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                        Case ConnectionType.SqlServerOdbc
                            Try
                                ' Same catalog query as the SQL Server OLE DB branch, run through
                                ' ODBC. The stored connection is cast to OdbcConnection because
                                ' this constructor takes that type.
                                Dim cmd As New Odbc.OdbcCommand(
                                    "select c.name as column_name, " &
                                    " st.name as data_type, c.max_length as data_length, c.precision as data_precision, c.scale as data_scale, c.is_nullable as nullable, ep.value as comments" &
                                    " from sys.tables t, sys.schemas sc, sys.types st, sys.columns c left join sys.extended_properties ep on c.column_id = ep.minor_id and c.object_id = ep.major_id and ep.name = 'MS_Description' and ep.class_desc = 'OBJECT_OR_COLUMN' " & _
                                    "                                where(c.object_id = t.object_id) and t.schema_id = sc.schema_id and c.user_type_id= st.user_type_id and c.system_type_id = st.system_type_id and sc.name = ? and t.name = ? ",
                                    CType(DatabaseConnections(ConnectionNumber).Connection, Odbc.OdbcConnection))
                                ' ODBC also binds ? markers by position, so schema_name must be
                                ' added before table_name.
                                cmd.Parameters.AddWithValue("schema_name", e.Node.Parent.Text)
                                cmd.Parameters.AddWithValue("table_name", e.Node.Text)
                                Dim dr As Odbc.OdbcDataReader = cmd.ExecuteReader
                                Dim info As String
                                Dim columnName As String, columnNameFull As String
                                Dim columnNameWithoutBrackets As String

                                While dr.Read()
                                    columnName = dr.GetString(0)
                                    info = "("
                                    info = info & dr.GetString(1)
                                    Select Case UCase(dr.GetString(1))
                                        Case "CHAR", "VARCHAR"
                                            info = info & " (" & dr.GetValue(2) & ")"
                                        Case "NCHAR", "NVARCHAR"
                                            ' Same halving as the OLE DB branch, turning
                                            ' nchar/nvarchar byte lengths into characters.
                                            info = info & " (" & dr.GetValue(2) / 2 & ")"
                                    End Select
                                    ' CBool accepts is_nullable whether the driver returns it as a
                                    ' number or as a Boolean.
                                    If CBool(dr.GetValue(5)) Then
                                        info = info & ", NULL)"
                                    Else
                                        info = info & ", NOT NULL)"
                                    End If
                                    columnNameWithoutBrackets = columnName
                                    If My.Settings.ShowColumnMetadata Then
                                        columnName = columnName & " " & info
                                    End If

                                    columnNameFull = DatabaseConnections(ConnectionNumber).Database & "." & e.Node.Parent.Text & "." & e.Node.Text & "." & columnNameWithoutBrackets

                                    Dim columnTooltip As String = dr.GetValue(6).ToString
                                    If columnTooltip <> "" Then
                                        columnTooltip = columnTooltip & " " & info
                                    Else
                                        columnTooltip = info
                                    End If

                                    AddTreeViewNode(e.Node.Nodes, columnName, NodeType.DatabaseColumn, columnTooltip, columnNameFull)
                                End While
                                dr.Close()

                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                        Case ConnectionType.OracleOdbc
                            Try
                                Dim cmd As New Odbc.OdbcCommand
                                cmd.Connection = DatabaseConnections(ConnectionNumber).Connection
                                ' Same data-dictionary query as the Oracle OLE DB branch, issued
                                ' through ODBC. The owner and table_name parameters are bound in the
                                ' order they are added.
                                cmd.CommandText = "select a.column_name, data_type,data_length, data_precision, data_scale, nullable, c.comments " &
                                    " from all_tab_cols a , all_col_comments c where a.owner = ? and a.table_name = ? and  a.owner = c.owner And a.table_name = c.table_name And a.column_name = c.column_name  order by column_id"
                                cmd.Parameters.AddWithValue("owner", e.Node.Parent.Text)
                                cmd.Parameters.AddWithValue("table_name", e.Node.Text)
                                ' Field positions 0 to 6 match the select list, as in the Oracle
                                ' OLE DB branch.
                                Dim dr As Odbc.OdbcDataReader = cmd.ExecuteReader
                                Dim info As String
                                Dim columnName As String
                                Dim columnNameWithoutBrackets As String
                                Dim columnNameFull, columnTooltip As String
                                While dr.Read()
                                    columnName = dr.GetString(0)
                                    info = "("
                                    info = info & dr.GetString(1)
                                    ' The type match is case-sensitive, so only the upper-case
                                    ' Oracle type names shown get a length or precision.
                                    Select Case dr.GetString(1)
                                        Case "CHAR", "VARCHAR", "VARCHAR2", "NCHAR", "NVARCHAR2"
                                            info = info & " (" & dr.GetValue(2) & ")"
                                        Case "NUMBER"
                                            If dr.GetValue(3).ToString <> "" Then
                                                info = info & " (" & dr.GetValue(3).ToString & "." & dr.GetValue(4).ToString & ")"
                                            End If
                                    End Select

                                    ' Y marks a nullable column; any other value is shown as NOT
                                    ' NULL.
                                    If dr.GetString(5) = "Y" Then
                                        info = info & ", NULL)"
                                    Else
                                        info = info & ", NOT NULL)"
                                    End If

                                    columnNameWithoutBrackets = columnName
                                    If My.Settings.ShowColumnMetadata Then
                                        columnName = columnName & " " & info
                                    End If

                                    columnNameFull = DatabaseConnections(ConnectionNumber).Database & "." & e.Node.Parent.Text & "." & e.Node.Text & "." & columnNameWithoutBrackets

                                    ' The comment, when present, leads the tooltip and info
                                    ' follows; with no comment the tooltip is info alone.
                                    columnTooltip = dr.GetValue(6).ToString
                                    If columnTooltip <> "" Then
                                        columnTooltip = columnTooltip & " " & info
                                    Else
                                        columnTooltip = info
                                    End If
                                    AddTreeViewNode(e.Node.Nodes, columnName, NodeType.DatabaseColumn, columnTooltip, columnNameFull)
                                End While
                                ' The reader is closed after the last row so the connection can
                                ' run the next command.
                                dr.Close()
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                        Case ConnectionType.JetOdbc
                            ' Jet has no schemas, so only the table node text names the object,
                            ' and only the reader's schema table is used; no rows are read.
                            Try
                                Dim cmd As New Odbc.OdbcCommand
                                cmd.Connection = DatabaseConnections(ConnectionNumber).Connection
                                ' Doubling each ] keeps a name containing ] inside its brackets,
                                ' e.g. Odd]Name becomes [Odd]]Name].
                                cmd.CommandText = "SELECT * FROM [" & e.Node.Text.Replace("]", "]]") & "]"
                                ' KeyInfo makes the schema table carry IsKey, so key columns can
                                ' be flagged.
                                Dim dr As Odbc.OdbcDataReader = cmd.ExecuteReader(CommandBehavior.KeyInfo)
                                Dim tblSchema As DataTable = dr.GetSchemaTable
                                Dim info As String
                                Dim columnName As String, columnNameFull As String
                                For Each tblSchemaRow As DataRow In tblSchema.Rows
                                    columnName = CType(tblSchemaRow("ColumnName"), String)
                                    info = "("
                                    If CType(tblSchemaRow("iskey"), Boolean) Then
                                        info = info & "PK, "
                                    End If
                                    ' DataType in a reader schema table is the .NET type of the
                                    ' column, so info shows names such as System.Int32, and no
                                    ' size is added.
                                    info = info & tblSchemaRow.Item("DataType").ToString
                                    If CType(tblSchemaRow("AllowDBNull"), Boolean) Then
                                        info = info & ", null)"
                                    Else
                                        info = info & ", not null)"
                                    End If
                                    ' tblSchema stays readable after the reader closes; the first
                                    ' iteration frees the connection and later calls hit an
                                    ' already closed reader.
                                    dr.Close()
                                    Dim columnNameWithoutBrackets As String = columnName
                                    If My.Settings.ShowColumnMetadata Then
                                        columnName = columnName & " " & info
                                    End If

                                    ' The dotted path still uses the parent node text, which for
                                    ' Jet is the table-type grouping node.
                                    columnNameFull = DatabaseConnections(ConnectionNumber).Database & "." & e.Node.Parent.Text & "." & e.Node.Text & "." & columnNameWithoutBrackets

                                    ' Key columns get DatabasePKColumn so they stand apart from
                                    ' plain columns, matching the SqlClient branch.
                                    If CType(tblSchemaRow("iskey"), Boolean) Then
                                        AddTreeViewNode(e.Node.Nodes, columnName, NodeType.DatabasePKColumn, info, columnNameFull)
                                    Else
                                        AddTreeViewNode(e.Node.Nodes, columnName, NodeType.DatabaseColumn, info, columnNameFull)
                                    End If
                                Next
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                    End Select
                End If


            Case NodeType.DatabaseViews
                ' A views node is filled once, while it has no children, with its views grouped
                ' under schema nodes in the same way as tables.
                If e.Node.Nodes.Count = 0 Then
                    ' The views node's parent text names the connection, like the database node's
                    ' parent in the tables branch.
                    Dim ConnectionNumber As Integer = GetDatabaseConnectionIndexFromDatabaseConnections(e.Node.Parent.Text)
                    Dim Schema, TableView As String
                    Schema = ""
                    TableView = ""


                    ' Schema and TableView hold the field names to read from the provider's Views
                    ' collection; for Jet, TABLE_TYPE does the grouping.
                    Select Case DatabaseConnections(ConnectionNumber).ConnectionType
                        ' The OLE DB and SqlClient sources share the same column names in the
                        ' "Views" collection; the other providers use their own.
                        Case ConnectionType.SqlServerOleDb, ConnectionType.OracleOleDb, ConnectionType.SqlClient
                            Schema = "table_schema"
                            TableView = "table_name"
                        Case ConnectionType.OracleClient
                            Schema = "OWNER"
                            TableView = "view_name"
                        Case ConnectionType.SqlServerOdbc
                            Schema = "table_schem"
                            TableView = "table_name"
                        Case ConnectionType.OracleOdbc
                            Schema = "TABLE_OWNER"
                            TableView = "TABLE_name"
                        Case ConnectionType.JetOdbc
                            Schema = "TABLE_TYPE"
                            TableView = "TABLE_name"
                    End Select
                    Dim schemaNode As Windows.Forms.TreeNode = e.Node
                    Try
                        ' Unlike the tables branch, one loop serves every provider, since only the
                        ' field names differ.
                        Dim dtSchema As DataTable = DatabaseConnections(ConnectionNumber).Connection.GetSchema("Views")
                        For Each r As DataRow In dtSchema.Rows
                            ' An existing child with the same schema text is reused, so each
                            ' schema gets one node holding all its views.
                            Dim i As Integer = FindChildIndexInNodes(e.Node, r(Schema).ToString)
                            If i = -1 Then
                                schemaNode = AddTreeViewNode(e.Node.Nodes, r(Schema).ToString, NodeType.DatabaseSchema, "", "")
                                i = schemaNode.Index
                            End If
                            ' Views are tagged DatabaseTable, so selecting one later loads its
                            ' columns through the table branch.
                            AddTreeViewNode(e.Node.Nodes(i).Nodes, r(TableView), NodeType.DatabaseTable, "", "")
                        Next
                    Catch ex As Exception
                        ' An error ends the loop, and views already added stay, so the node is not
                        ' reloaded on later selections.
                        MsgBox(ex.Message)
                    End Try
                End If

        End Select
        ' With AutoExpandNodes set, the node is opened after loading so the new children show; a
        ' node already open is left as it is.
        If My.Settings.AutoExpandNodes And e.Node.IsExpanded = False Then
            e.Node.Expand()
        End If
        ' The default cursor is restored only here, after whichever branch ran.
        Me.Cursor = Cursors.Default

    End Sub

End Class
