Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' State and helpers shared by the forms: the open model, its path, the registration flag and the
''' open database connections, with the node and connection codes the trees and queries use.
''' </summary>
Module MGlobals

    Public MyModel As CModel
    Public ModelPath As String
    Public bRegistered As Boolean = False
    Public DatabaseConnections As New List(Of DatabaseConnection)

    ''' <summary>
    ''' Icon types for AddTreeViewNode, numbered in the order its Select Case lists them.
    ''' </summary>
    Public Enum NodeTypes
        DimModelFolder
        DimModel
        DataSourcesFolder
        DatabaseServer
        Database
        TablesFolder
        TablesDimension
        Tables
        Views
        ModelFolder
        Datasets
        Dataset
        Tasks
        Connection
        TaskFolder
        Table
        Join
        QueriesFolder
        InformationViewsFolder
        InformationView
        InformationViewFolder
        Query
        InformationViewItem
        InformationViewSubFolder
        Statistics
        TransformTask
        Externals
        Predictions
    End Enum

    ''' <summary>
    ''' Tags of the database tree below a connection node (24 open, 50 closed): OpenDBConnection adds
    ''' Tables as 30 and Views as 31, and the grids take dropped tables and views as 26 and 27.
    ''' </summary>
    Public Enum NodeType
        DatabaseTable = 26
        DatabaseView = 27
        Database = 30
        DatabaseViews = 31
        DatabaseSchema = 32
        DatabaseColumn = 33
        DatabasePKColumn = 34
    End Enum

    ''' <summary>
    ''' The kinds of data source, by their position in cboDataSourceType: the catalog each is
    ''' browsed with and the provider OpenDBConnection opens it through.
    ''' </summary>
    Public Enum ConnectionType
        SqlServerOleDb = 0
        OracleOleDb = 1
        SqlClient = 2
        OracleClient = 3
        SqlServerOdbc = 4
        OracleOdbc = 5
        JetOdbc = 6
    End Enum

    ''' <summary>
    ''' The name part of a "name|type" audit column entry.
    ''' </summary>
    Public Function First(ByVal Entry As String) As String
        Return Entry.Split("|"c)(0)
    End Function

    ''' <summary>
    ''' The type part of a "name|type" audit column entry, empty when there is none.
    ''' </summary>
    Public Function Second(ByVal Entry As String) As String
        Dim parts() As String = Entry.Split("|"c)
        If parts.Length < 2 Then Return ""
        Return parts(1)
    End Function

    ''' <summary>
    ''' A deep copy of a Serializable model object, made by serializing and reading it back;
    ''' Nothing, such as a diagram location not yet placed, stays Nothing.
    ''' </summary>
    Public Function CloneObject(ByVal Source As Object) As Object
        If Source Is Nothing Then Return Nothing
        Using ms As New MemoryStream()
            Dim bf As New BinaryFormatter()
            bf.Serialize(ms, Source)
            ms.Position = 0
            Return bf.Deserialize(ms)
        End Using
    End Function

    Public Function GetGUIDFromMeasureGroup(ByVal MeasureGroupName As String) As Guid
        For Each mg As CModel.MeasureGroup In MyModel.MeasureGroups
            If mg.MeasureGroupName = MeasureGroupName Then Return mg.ID
        Next
        Return Guid.Empty
    End Function

    Public Function GetGUIDFromDimension(ByVal DimensionName As String) As Guid
        For Each d As CModel.Dimension In MyModel.Dimensions
            If d.DimensionName = DimensionName Then Return d.ID
        Next
        Return Guid.Empty
    End Function

    Public Function FindDimensionIndexFromID(ByVal Dimensions As List(Of CModel.Dimension), ByVal ID As String) As Integer
        For i As Integer = 0 To Dimensions.Count - 1
            If Dimensions(i).ID.ToString = ID Then Return i
        Next
        Return -1
    End Function

    Public Function FindSubjectAreaIndexFromID(ByVal SubjectAreas As List(Of CModel.SubjectArea), ByVal ID As String) As Integer
        For i As Integer = 0 To SubjectAreas.Count - 1
            If SubjectAreas(i).ID.ToString = ID Then Return i
        Next
        Return -1
    End Function

    Public Function FindMeasureGroupIndexFromID(ByVal MeasureGroups As List(Of CModel.MeasureGroup), ByVal ID As Guid) As Integer
        For i As Integer = 0 To MeasureGroups.Count - 1
            If MeasureGroups(i).ID = ID Then Return i
        Next
        Return -1
    End Function

End Module
