Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' The model is saved through XmlSerializer and copied through BinaryFormatter (CloneObject), so
''' this class and every nested type it holds must stay Serializable, and renaming or removing
''' public fields can stop previously saved models from loading.
''' </summary>
<Serializable()> _
Public Class CModel
    Public Name As String
    Public Description As String
    Public CreatedBy As String
    Public Created As String
    Public LastUpdatedBy As String
    Public LastUpdated As String
    Public Version As String
    Public ModelFormat As String
    Public Notes As String
    Public SubjectAreas As New List(Of SubjectArea)
    Public SubjectAreasNotes As String
    Public Dimensions As New List(Of Dimension)
    Public MeasureGroups As New List(Of MeasureGroup)
    Public DatasourceConnections As New List(Of DatasourceConnection)
    ''' <summary>
    ''' As a public field this flag is serialized along with the model data.
    ''' </summary>
    Public ModelChanged As Boolean = False

    <Serializable()> _
    Public Class MeasureGroupUsage
        Public ID As Guid
        Public MeasureGroupUsedName As String
    End Class

    <Serializable()> _
    Public Class SubjectArea
        Public ID As Guid
        Public SubjectAreaName As String
        Public AnalysisArea As String
        Public Notes As String
        Public MeasureGroupUsages As New List(Of MeasureGroupUsage)
    End Class

    <Serializable()> _
    Public Class DiagramLocation
        Public DiagramX As Integer
        Public DiagramY As Integer
        Public DiagramWidth As Integer
        Public DiagramHeight As Integer
    End Class

    <Serializable()> _
    Public Class Attribute
        Public ID As Guid
        Public ColumnID As Guid
        Public Name As String
        Public Key As Boolean
        Public SCDType As Integer
        Public Required As Boolean
        Public Hierarchy As Boolean
        Public HierarchyLevel As Integer
        Public HierarchyParentID As Guid
        Public Description As String
        Public DesignNotes As String
        Public LogicalSource As String
    End Class

    <Serializable()> _
    Public Class Column
        Public ID As Guid
        Public SystemGenerated As Boolean
        Public ColumnName As String
        Public DataType As String
        Public Attribute_ID As Guid
        Public Attribute_Name As String
        Public SurrogateKey As Boolean
        Public Nullable As Boolean
        Public IsIdentity As Boolean
        Public Increment As Integer
        Public Seed As Integer
        Public IsComputed As Boolean
        Public Formula As String
    End Class

    ''' <summary>
    ''' Add_Type 0 adds the surrogate key and the audit columns, 1 adds only the key and 2 appends
    ''' only the audit columns to the columns already there; any other value leaves Columns empty
    ''' after the clear below.
    ''' </summary>
    Sub AddNewDimAuditColumns(ByVal Dimension As Dimension, ByVal Add_Type As Integer)

        ' This sub clears out all of the existing columns for an already
        'created dimension and adds the new audit columns specified in 
        'the Options form's DimAuditColumns string collection object...

        Dim i As Integer, Column As Column

        'First remove all columns from the specified dimension. It is 
        'assumed that if triggered, the subroutine should totally reset 
        'the audit columns...
        If Add_Type <> 2 Then Dimension.Columns.Clear()

        'First add the dimension surrogate key column
        If Add_Type = 0 Or Add_Type = 1 Then
            Dim SKColumn As DModeller.CModel.Column = New DModeller.CModel.Column
            ' A dimension named Customer gets the column CustomerKey; a name of Nothing yields
            ' just Key.
            SKColumn.ColumnName = Dimension.DimensionName & "Key"
            SKColumn.DataType = "int"
            SKColumn.ID = Guid.NewGuid
            ' An empty Attribute_ID with the name [Generated] marks a column that no dimension
            ' attribute backs.
            SKColumn.Attribute_ID = Guid.Empty
            SKColumn.Attribute_Name = "[Generated]"
            ' Identity seeded at 1 with increment 1, so keys run 1, 2, 3 and so on.
            SKColumn.IsIdentity = True
            SKColumn.Seed = 1
            SKColumn.Increment = 1
            SKColumn.Nullable = False
            SKColumn.SurrogateKey = True
            SKColumn.SystemGenerated = True
            Dimension.Columns.Add(SKColumn)
        End If

        If Add_Type = 0 Or Add_Type = 2 Then
            ' With no entries in DimAuditColumns the loop is skipped and only the key column (if
            ' any) remains.
            For i = 0 To My.Settings.DimAuditColumns.Count - 1
                Column = New Column()
                ' Both the column name and its data type are taken from the same settings entry.
                Column.ColumnName = MGlobals.First(My.Settings.DimAuditColumns.Item(i).ToString)
                Column.DataType = MGlobals.Second(My.Settings.DimAuditColumns.Item(i).ToString)
                ' Audit columns are always created non-nullable, whatever the settings entry
                ' holds.
                Column.Nullable = False
                Column.ID = Guid.NewGuid
                Column.Attribute_ID = Guid.Empty
                Column.Attribute_Name = "[Generated]"
                Column.SystemGenerated = True
                Dimension.Columns.Add(Column)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Unlike the dimension version, there is no Add_Type here: the key column and all audit
    ''' columns are always added.
    ''' </summary>
    Sub AddNewFactAuditColumns(ByVal MeasureGroup As MeasureGroup)

        ' This sub clears out all of the existing columns for an already
        'created measure group and adds the new audit columns specified in 
        'the Options form's FactAuditColumns string collection object...

        Dim i As Integer, Column As Column

        'First remove all columns from the specified MeasureGroup
        'since it is assumed that if triggered, the subroutine should
        'totally reset the audit columns
        MeasureGroup.Columns.Clear()

        'Now add the Fact surrogate key column
        Dim SKColumn As DModeller.CModel.Column = New DModeller.CModel.Column
        ' A measure group named Sales gets the column SalesKey.
        SKColumn.ColumnName = MeasureGroup.MeasureGroupName & "Key"
        SKColumn.DataType = "int"
        SKColumn.ID = Guid.NewGuid
        SKColumn.Attribute_ID = Guid.Empty
        SKColumn.Attribute_Name = "[Generated]"
        SKColumn.IsIdentity = True
        SKColumn.Seed = 1
        SKColumn.Increment = 1
        SKColumn.Nullable = False
        SKColumn.SurrogateKey = True
        SKColumn.SystemGenerated = True
        MeasureGroup.Columns.Add(SKColumn)


        'Now add the rest of the audit columns from the options 
        For i = 0 To My.Settings.FactAuditColumns.Count - 1
            Column = New Column()
            Column.ColumnName = MGlobals.First(My.Settings.FactAuditColumns.Item(i).ToString())
            Column.DataType = MGlobals.Second(My.Settings.FactAuditColumns.Item(i).ToString)
            Column.Nullable = False
            Column.ID = Guid.NewGuid
            Column.Attribute_ID = Guid.Empty
            Column.Attribute_Name = "[Generated]"
            Column.SystemGenerated = True
            MeasureGroup.Columns.Add(Column)
        Next


    End Sub

    <Serializable()> _
    Public Class Dimension
        Public ID As Guid
        Public DimensionName As String
        Public Description As String
        Public Attributes As New List(Of Attribute)
        Public Columns As New List(Of Column)
        Public Notes As String
    End Class

    <Serializable()> _
    Public Class Fact
        Public ID As Guid
        Public Name As String
        Public Type As String
        Public Required As Integer
        Public Key As Boolean
        Public Description As String
        Public DesignNotes As String
        Public LogicalSource As String
    End Class

    <Serializable()> _
    Public Class DimensionUsage
        Public DimensionName As String
        Public DimensionID As Guid
        ''' <summary>
        ''' This location is not created by default and stays Nothing until assigned.
        ''' </summary>
        Public DimensionLocation As DiagramLocation
        Public Notes As String
    End Class

    <Serializable()> _
    Public Class MeasureGroup
        Public ID As Guid
        Public MeasureGroupName As String
        Public Description As String
        Public MeasureGroupType As String
        Public Facts As New List(Of Fact)
        Public Columns As New List(Of Column)
        Public DimensionUsages As New List(Of DimensionUsage)
        ''' <summary>
        ''' This location is not created by default and stays Nothing until assigned.
        ''' </summary>
        Public MeasureGroupLocation As DiagramLocation
        Public Notes As String
    End Class

    <Serializable()> _
    Public Class DatasourceConnection
        ''' <summary>
        ''' The index of the dialog's data source type: OpenDBConnection and ExecuteQuery treat 0 and 1
        ''' as OLE DB, 2 as SqlClient, 3 as OracleClient and 4 to 6 as ODBC.
        ''' </summary>
        Public ConnectionType As Integer
        Public ConnectionName As String
        Public ConnectionString As String
        Public ServerInstance As String
        Public IntegratedSecurity As Boolean
        Public UserName As String
        Public Password As String
        Public DatabaseName As String
        Public OracleTNS As String
        Public OracleSID As String
        Public OraclePort As String
        Public OracleHostName As String
        Public ODBCDSNName As String
        Public AutoConnect As Boolean
    End Class

End Class
