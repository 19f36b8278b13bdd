Option Strict On
Imports System.Data.OleDb
Imports System.Data.SqlClient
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
    ''' Fill adds tables to the caller's dataset. On success row counts are appended to sMessages;
    ''' on failure sMessages is replaced by the exception message.
    ''' </summary>
    Function ExecuteQuery(ByRef ds As DataSet, ByVal sSQL As String, ByVal QuerySequenceNumber As Integer, ByRef sMessages As String) As Boolean

        Try

            Select Case ConnectionType
                Case 0, 1 'OLE DB, ODBC
                    Dim oleDbDataAdapter1 As OleDbDataAdapter
                    Dim oleDbCommand As OleDbCommand = New OleDbCommand()
                    oleDbCommand.CommandText = sSQL
                    ' Both types need an OleDbConnection in Connection; any other object raises an
                    ' InvalidCastException, which ends up in sMessages.
                    oleDbCommand.Connection = CType(Connection, OleDbConnection)
                    oleDbCommand.CommandType = CommandType.Text
                    oleDbDataAdapter1 = New OleDbDataAdapter(oleDbCommand)
                    ' download into new dataset
                    oleDbDataAdapter1.Fill(ds)
                    For i As Integer = 0 To ds.Tables.Count - 1
                        ' One row-count line is written for each table the query returned.
                        sMessages = vbCrLf & sMessages & ds.Tables(i).Rows.Count & " rows returned." & vbCrLf & vbCrLf
                    Next
                    Return True
            End Select

        Catch ex As Exception
            sMessages = ex.Message
            Return False
        End Try

        Return True

    End Function

End Class
