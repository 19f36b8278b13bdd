Option Strict On
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Data.OracleClient
Imports Microsoft.VisualBasic
Imports System.Data

Public Class DatabaseConnection

    Public Server As String
    Public Database As String
    Public ConnectionString As String
    Public Connection As Object
    Public ConnectionName As String
    Public ConnectionType As Integer

    Sub New()

    End Sub

    ''' <summary>
    ''' Runs sSQL through the adapter of the connection's kind, as OpenDBConnection opened it: 0 and
    ''' 1 OLE DB, 2 SqlClient, 3 OracleClient, 4 to 6 ODBC. Fill adds tables to the caller's dataset.
    ''' On success row counts are appended to sMessages; on failure sMessages is replaced by the
    ''' exception message.
    ''' </summary>
    Function ExecuteQuery(ByRef ds As DataSet, ByVal sSQL As String, ByVal QuerySequenceNumber As Integer, ByRef sMessages As String) As Boolean

        Try

            Dim DataAdapter As Common.DbDataAdapter
            Select Case ConnectionType
                Case MGlobals.ConnectionType.SqlServerOleDb, MGlobals.ConnectionType.OracleOleDb
                    Dim oleDbCommand As OleDbCommand = New OleDbCommand()
                    oleDbCommand.CommandText = sSQL
                    ' Both types need an OleDbConnection in Connection; any other object raises an
                    ' InvalidCastException, which ends up in sMessages.
                    oleDbCommand.Connection = CType(Connection, OleDbConnection)
                    oleDbCommand.CommandType = CommandType.Text
                    DataAdapter = New OleDbDataAdapter(oleDbCommand)
                Case MGlobals.ConnectionType.SqlClient
                    DataAdapter = New SqlDataAdapter(New SqlCommand(sSQL, CType(Connection, SqlConnection)))
                Case MGlobals.ConnectionType.OracleClient
                    DataAdapter = New OracleDataAdapter(New OracleCommand(sSQL, CType(Connection, OracleConnection)))
                Case MGlobals.ConnectionType.SqlServerOdbc, MGlobals.ConnectionType.OracleOdbc, MGlobals.ConnectionType.JetOdbc
                    DataAdapter = New OdbcDataAdapter(New OdbcCommand(sSQL, CType(Connection, OdbcConnection)))
                Case Else
                    Return True
            End Select
            ' download into new dataset
            DataAdapter.Fill(ds)
            For i As Integer = 0 To ds.Tables.Count - 1
                ' One row-count line is written for each table the query returned.
                sMessages = vbCrLf & sMessages & ds.Tables(i).Rows.Count & " rows returned." & vbCrLf & vbCrLf
            Next
            Return True

        Catch ex As Exception
            sMessages = ex.Message
            Return False
        End Try

        Return True

    End Function

End Class
