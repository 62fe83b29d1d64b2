Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports MIROVAN.DataEngine.Core


''' <summary>
''' Represents a data command snapshot which is happening within a datasource that a data command is executed on. 
''' </summary>
<LicenseProvider(GetType(LicenseHelper))>
<Serializable()>
Public Class DataCommandSnapshot
    Inherits DataSnapshot

    ''' <summary>
    ''' Runs once, before first use of the type. If the licence check throws, callers get a
    ''' TypeInitializationException and the class stays unusable for the rest of the AppDomain.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(DataCommandSnapshot))
    End Sub

    ''' <summary>
    ''' Public parameterless constructor so serializers and designers can create instances.
    ''' </summary>
    Public Sub New()
    End Sub

#Region "Data Model"
    ''' <summary>
    ''' ReadOnly only locks the value in a PropertyGrid; code can still set it.
    ''' </summary>
    <[ReadOnly](True)>
    Public Property DataCommandLogID As Integer

    <[ReadOnly](True)>
    Public Property DataCommandQueryID As Integer

    ''' <summary>
    ''' The snapshot's values under the column names of the store's data_command_snapshots table.
    ''' </summary>
    Protected Overrides Sub GetRowDataItems()
        Items("data_command_query_id") = DataCommandQueryID
        Items("data_command_log_id") = DataCommandLogID
        Items("command_text") = CommandText
        Items("result_xml") = ResultXML
        Items("result_xsd") = ResultXSD
        Items("date_stamp") = DateStamp
    End Sub
    Protected Overrides Sub SetRowDataItems()
        ID = GetRowDataValue("snapshot_id", ID)
        DataCommandQueryID = GetRowDataValue("data_command_query_id", DataCommandQueryID)
        DataCommandLogID = GetRowDataValue("data_command_log_id", DataCommandLogID)
        CommandText = GetRowDataValue(Of String)("command_text", Nothing)
        ResultXML = GetRowDataValue(Of String)("result_xml", Nothing)
        ResultXSD = GetRowDataValue(Of String)("result_xsd", Nothing)
        DateStamp = GetRowDataValue("date_stamp", DateStamp)
    End Sub

    ''' <summary>
    ''' The snapshots are kept in the data store's database.
    ''' </summary>
    Private Sub OpenStore()
        If clsDBConnection IsNot Nothing Then Return
        Dim dal As DataAccessLayer = New DataStore().GetStoreAccess()
        clsDBConnection = dal.DBConnection
        dal.Close()
    End Sub

    ''' <summary>
    ''' Adds the snapshot (its query, command and result as they stand, stamped now) to the store.
    ''' </summary>
    Public Function SaveSnapshot() As Boolean
        OpenStore()
        DateStamp = Now
        Items.Clear()
        GetRowDataItems()
        Using command As System.Data.Common.DbCommand = clsDBConnection.CreateCommand()
            command.CommandText = "INSERT INTO data_command_snapshots (" & String.Join(", ", Items.Keys) & ") VALUES (" & String.Join(", ", Items.Keys.Select(Function(k) "@" & k)) & ")"
            For Each item As KeyValuePair(Of String, Object) In Items
                command.Parameters.Add(CreateDBParameter("@" & item.Key, item.Value))
            Next
            clsDBConnection.Open()
            Try
                Return command.ExecuteNonQuery() = 1
            Finally
                clsDBConnection.Close()
            End Try
        End Using
    End Function

    Public Function SelectSnapshots(commandid As Integer, Optional sortorder As DataSource.DataRowSortOrder = DataSource.DataRowSortOrder.Sort_Row_Desc) As Boolean
        ' The query's snapshots, oldest first (newest first for Sort_Row_Desc); the first becomes
        ' the current one. False when it has none.
        OpenStore()
        Return SelectImpl("SELECT * FROM data_command_snapshots WHERE data_command_query_id = @data_command_query_id ORDER BY date_stamp, snapshot_id", CreateDBParameter("@data_command_query_id", commandid), sortorder)
    End Function
    Public Function LoadSnapshot(snapshotid As Integer) As Boolean
        OpenStore()
        Return SelectImpl("SELECT * FROM data_command_snapshots WHERE snapshot_id = @snapshot_id", CreateDBParameter("@snapshot_id", snapshotid), DataSource.DataRowSortOrder.Sort_Row_Asc)
    End Function
    Public Function DeleteSnapshot(snapshotid As Integer, Optional ByRef result As Integer = 0) As Boolean
        OpenStore()
        Return DeleteImpl("DELETE FROM data_command_snapshots WHERE snapshot_id = @snapshot_id", CreateDBParameter("@snapshot_id", snapshotid), result) AndAlso result > 0
    End Function
    Public Function DeleteSnapshots(commandid As Integer, Optional ByRef result As Integer = 0) As Boolean
        OpenStore()
        Return DeleteImpl("DELETE FROM data_command_snapshots WHERE data_command_query_id = @data_command_query_id", CreateDBParameter("@data_command_query_id", commandid), result) AndAlso result > 0
    End Function
#End Region

End Class
