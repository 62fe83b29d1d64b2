' Keeps a program's data command queries, data source connections, reports, execution plans,
' outputs, schedules and five kinds of folders in memory, and stores them as XML item rows in a
' PostgreSQL or MySQL store database or in one XML file. Initialize picks the connection, from
' Open's shared values or from the settings, and creates the lists. Load, Save and the Delete
' methods then hand each kind's table name, list and name selector to the LoadItems, SaveItems and
' DeleteItem helpers, which reach the database through GetStoreAccess. Each load or save keeps a
' text snapshot of the list's exported items under its table and folder type, and the HasChanged
' methods compare the current export against it. Option Compare Text makes the = and <> string
' comparisons here case-insensitive, including that snapshot check and the GUID match in LoadXML.
Option Compare Text

Imports System.IO
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports MIROVAN
Imports MIROVAN.DataEngine
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataConnect
Imports MIROVAN.DataConnect.Core
Imports MIROVAN.DataReportEngine
Imports MIROVAN.DataReportEngine.Core

''' <summary>
''' Stores user defined set of DataEngine reports and connection settings to dynamically execute on the fly or by scheduler.
''' </summary>
''' <remarks>Database of DataEngine reports and their database connections.</remarks>
<XmlRoot("DataStore"), XmlType("DataStore"), Serializable(), LicenseProvider(GetType(Licensing.DataLicenseProvider))> _
Public Class DataStore
    Inherits DataStoreConnection

#Region "Constructors"

    ''' <summary>
    ''' Does nothing, so the lists stay Nothing until Initialize runs. Load, Clear, SaveXML, LoadXML
    ''' and the helpers call Initialize when m_HasInitialized is False.
    ''' </summary>
    Public Sub New()


    End Sub

#End Region

#Region "Classes and Enumerations"

#End Region

#Region "Members / Variables"

    ''' <summary>
    ''' Set only at the end of Initialize. If reading the connection throws, it stays False and the
    ''' next call tries Initialize again.
    ''' </summary>
    Dim m_HasInitialized As Boolean
    Dim m_InitDataCommandQueries As Boolean
    Dim m_InitDataSources As Boolean
    Dim m_InitDataReports As Boolean
    Dim m_InitDataExecutionPlans As Boolean
    Dim m_InitDataOutputs As Boolean
    Dim m_InitDataSchedules As Boolean

    ''' <summary>
    ''' Each records whether the last load of its kind succeeded. ClearFlags resets them and the
    ''' Loaded properties report them; the folder flags are set per folder type by LoadDataFolders.
    ''' </summary>
    Dim m_DSLoadedDataQueries As Boolean
    Dim m_DSLoadedDataSources As Boolean
    Dim m_DSLoadedDataReports As Boolean
    Dim m_DSLoadedDataExecutionPlans As Boolean
    Dim m_DSLoadedDataOutputs As Boolean
    Dim m_DSLoadedDataSchedules As Boolean

    Dim m_DSLoadedDataQueryFolders As Boolean
    Dim m_DSLoadedDataSourceFolders As Boolean
    Dim m_DSLoadedDataReportFolders As Boolean
    Dim m_DSLoadedDataExecutionPlanFolders As Boolean
    Dim m_DSLoadedDataOutputFolders As Boolean

    ''' <summary>
    ''' True only while LoadItems or SaveItems runs. Their Finally blocks reset them even on
    ''' failure, and IsBusy reports either one.
    ''' </summary>
    Dim m_IsSaving As Boolean
    Dim m_IsLoading As Boolean

    Dim m_DataQueriesSaved As Boolean
    Dim m_DataSourcesSaved As Boolean
    Dim m_DataReportsSaved As Boolean
    Dim m_DataExecutionPlansSaved As Boolean
    Dim m_DataOutputsSaved As Boolean
    Dim m_DataSchedulesSaved As Boolean

    Dim m_Name As String
    Dim m_ServerName As String

    ' the store that Open names, the items as last loaded or saved, and whether the store's tables were checked
    Private Shared m_OpenSourceType As Global.MIROVAN.DataEngine.Core.DataSourceTypes
    ''' <summary>
    ''' Shared by every DataStore in the process, so one Open call affects every store that
    ''' initializes afterwards with an empty ConnectionString.
    ''' </summary>
    Private Shared m_OpenDataNameOrPath As String
    ''' <summary>
    ''' The key is the table name followed by the folder type number. Non-folder tables get their
    ''' name plus "-1" (for example "data_reports-1"), and each folder type gets its own
    ''' "data_folders" key. The value is the newline-joined XML of the list's items.
    ''' </summary>
    Dim m_Snapshots As New Dictionary(Of String, String)
    ''' <summary>
    ''' Per instance, and set only after the check and any table creation succeed, so a failed check
    ''' is repeated on the next GetStoreAccess. ClearFlags does not reset it.
    ''' </summary>
    Dim m_SchemaChecked As Boolean

    ' list of Data Engine commands as queries
    Dim WithEvents m_DataCommandQueries As DataCommandQueries
    ' data servers that have been registered in app
    Dim WithEvents m_DataSources As DataSourceConnections
    ' exported Data Engine reports
    Dim WithEvents m_DataReports As DataReports
    ' User saved execution plans for data engine reports.
    Dim WithEvents m_DataExecutionPlans As DataExecutionPlans
    ' user saved output definies for sending output of execution plan	
    Dim WithEvents m_DataOutputs As DataOutputs
    ' List of scheduled events to be execute
    Dim WithEvents m_DataSchedules As DataSchedules

    ' root folder for data report related objects.
    Dim m_DataCommandQueryFolders As DataFolders
    Dim m_DataSourceFolders As DataFolders
    Dim m_DataReportFolders As DataFolders
    Dim m_DataExecutionPlanFolders As DataFolders
    Dim m_DataOutputFolders As DataFolders

    ' Local data source
    Public Const DataQueryRootName As String = "Data Queries"
    Public Const DataSourceRootName As String = "Data Sources"
    Public Const DataReportRootName As String = "Data Reports"
    Public Const DataExecutionPlansRootName As String = "Data Execution Plans"
    Public Const DataOutputsRootName As String = "Data Outputs"
    Public Const DataFoldersRootName As String = "Data Folders"

    Public Const DefaultMDBStoreFileName As String = "MyQueries.mdb"

#End Region

#Region "Events"

    ''' <summary>
    ''' Raised once at the very start of Load, before Initialize, so handlers may run before the
    ''' store's connection is known.
    ''' </summary>
    Public Event Loading(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised after each folder type's load, five times per Load, each time with a new empty
    ''' LoadProgressEventArgs.
    ''' </summary>
    Public Event LoadProgress(ByVal sender As Object, ByVal e As LoadProgressEventArgs)

    Enum ResourceSources

        Embedded_Text = 0
        Shared_File = 1

    End Enum

#End Region

#Region "Helper Functions"

    ''' <summary>
    ''' Both MIROVAN.DataEngine.Core and MIROVAN.DataConnect.Core are imported and each has its own
    ''' DataSourceTypes. The name is fully qualified so the DataEngine enum is the one taken here.
    ''' Global is needed because this code sits inside a namespace that also begins with MIROVAN.
    ''' </summary>
    Public Shared Sub Open(ByVal SourceType As Global.MIROVAN.DataEngine.Core.DataSourceTypes, ByVal DataNameOrPath As String)
        ' The store named here is the one that stores made from now on open (in place of the setting).
        m_OpenSourceType = SourceType
        ' Stores that have already initialized keep the connection they read. Only an Initialize
        ' that finds ConnectionString empty picks these values up.
        m_OpenDataNameOrPath = DataNameOrPath
    End Sub

    Public Overridable Sub Initialize()
        ' The store's connection: the one Open names, else the DataStoreType / DataStoreConnectionString setting.
        If String.IsNullOrEmpty(ConnectionString) Then
            ' A ConnectionString set beforehand wins over both sources. Open's value wins over the
            ' settings only when it is non-empty.
            If Not String.IsNullOrEmpty(m_OpenDataNameOrPath) Then
                ' The two DataSourceTypes enums convert by number, so a member must have the same
                ' value in both for the store to open the intended kind.
                DataSourceType = CType(CInt(m_OpenSourceType), Global.MIROVAN.DataConnect.Core.DataSourceTypes)
                ConnectionString = m_OpenDataNameOrPath
            Else
                ' [Enum].Parse throws ArgumentException when the setting names no member of the
                ' enum, and that throw leaves the store uninitialized.
                DataSourceType = CType([Enum].Parse(GetType(Global.MIROVAN.DataConnect.Core.DataSourceTypes), My.Settings.DataStoreType), Global.MIROVAN.DataConnect.Core.DataSourceTypes)
                ConnectionString = My.Settings.DataStoreConnectionString
            End If
        End If
        ' The store's database and server, as its connection names them.
        Dim source As New Global.MIROVAN.DataEngine.Core.DataSource(CType(CInt(DataSourceType), Global.MIROVAN.DataEngine.Core.DataSourceTypes), ConnectionString)
        ' DatabaseName and DataServerName are read again on every Initialize, even when
        ' ConnectionString was already set. GetDataName and GetDataServerName return them.
        DatabaseName = source.Name
        DataServerName = source.Location
        ' A list is created only where none exists, so lists set through the properties or by XML
        ' deserialization before Initialize are kept.
        If m_DataCommandQueries Is Nothing Then m_DataCommandQueries = New DataCommandQueries
        If m_DataSources Is Nothing Then m_DataSources = New DataSourceConnections
        If m_DataReports Is Nothing Then m_DataReports = New DataReports
        If m_DataExecutionPlans Is Nothing Then m_DataExecutionPlans = New DataExecutionPlans
        If m_DataOutputs Is Nothing Then m_DataOutputs = New DataOutputs
        If m_DataSchedules Is Nothing Then m_DataSchedules = New DataSchedules
        If m_DataCommandQueryFolders Is Nothing Then m_DataCommandQueryFolders = New DataFolders
        If m_DataSourceFolders Is Nothing Then m_DataSourceFolders = New DataFolders
        If m_DataReportFolders Is Nothing Then m_DataReportFolders = New DataFolders
        If m_DataExecutionPlanFolders Is Nothing Then m_DataExecutionPlanFolders = New DataFolders
        If m_DataOutputFolders Is Nothing Then m_DataOutputFolders = New DataFolders
        m_HasInitialized = True
    End Sub

    Public Overridable Sub ClearFlags()
        ' Once the snapshots are cleared, HasItemsChanged treats every non-empty list as unsaved
        ' until that kind is next loaded or saved.
        m_DSLoadedDataQueries = False
        m_DSLoadedDataSources = False
        m_DSLoadedDataReports = False
        m_DSLoadedDataExecutionPlans = False
        m_DSLoadedDataOutputs = False
        m_DSLoadedDataSchedules = False
        m_DSLoadedDataQueryFolders = False
        m_DSLoadedDataSourceFolders = False
        m_DSLoadedDataReportFolders = False
        m_DSLoadedDataExecutionPlanFolders = False
        m_DSLoadedDataOutputFolders = False
        m_Snapshots.Clear()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)


    End Sub

    Public Overridable Sub Clear()
        If Not m_HasInitialized Then Initialize()
        ' Only the in-memory lists are emptied and nothing is written. Because the snapshots go
        ' too, each empty list then reports no change, and a following Save writes no rows and
        ' leaves the store's rows in place.
        m_DataCommandQueries.Clear()
        m_DataSources.Clear()
        m_DataReports.Clear()
        m_DataExecutionPlans.Clear()
        m_DataOutputs.Clear()
        m_DataSchedules.Clear()
        m_DataCommandQueryFolders.Clear()
        m_DataSourceFolders.Clear()
        m_DataReportFolders.Clear()
        m_DataExecutionPlanFolders.Clear()
        m_DataOutputFolders.Clear()
        ClearFlags()
    End Sub

    ''' <summary>
    ''' The store's database access over its connection (PostgreSQL or MariaDB/MySQL). On an empty
    ''' database it first makes the store's tables from the schema file of its server kind.
    ''' </summary>
    Friend Function GetStoreAccess() As DataAccessLayer
        ' The caller owns the returned DataAccessLayer and must close it. LoadItems, SaveItems and
        ' DeleteItem do so in their Finally blocks.
        If Not m_HasInitialized Then Initialize()
        Dim storeType As Global.MIROVAN.DataEngine.Core.DataSourceTypes = CType(CInt(DataSourceType), Global.MIROVAN.DataEngine.Core.DataSourceTypes)
        Dim dal As New DataAccessLayer(storeType, ConnectionString)
        If Not m_SchemaChecked Then
            Try
                ' Any store type other than MySQL is treated as PostgreSQL: it takes the Postgre
                ' schema file and current_schema() in place of DATABASE().
                Dim kind As String = If(storeType = Global.MIROVAN.DataEngine.Core.DataSourceTypes.MySQL, "MySQL", "Postgre")
                ' The data_command_snapshots table stands for the whole schema. If it exists in
                ' the current schema the script is skipped, even if other store tables are
                ' missing.
                dal.AddParameter("@table_name", "data_command_snapshots")
                Dim count As Integer = Convert.ToInt32(dal.ExecuteScalar("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = " &
                                                                         If(kind = "MySQL", "DATABASE()", "current_schema()") & " AND table_name = @table_name"))
                ' Clears the table-name parameter so it is not carried into the schema statements
                ' run over the same access object.
                dal.ClearCommand()
                If count = 0 Then
                    ' The script is an embedded resource named after the kind, for example
                    ' MIROVAN.DataAssetEngine.DataStore.MySQL.sql. GetManifestResourceStream
                    ' returns Nothing when the assembly has no such resource.
                    Using reader As New StreamReader(GetType(DataStore).Assembly.GetManifestResourceStream("MIROVAN.DataAssetEngine.DataStore." & kind & ".sql"))
                        ' Drops whole lines whose first non-blank text is "--". A comment that
                        ' follows code on the same line stays in the statement.
                        Dim script As String = String.Join(vbLf, reader.ReadToEnd().Split(ControlChars.Lf).Where(Function(l) Not l.TrimStart().StartsWith("--")))
                        ' Statements are split at every semicolon, so the script must have no
                        ' semicolons inside a statement. Blank pieces, such as the one after the
                        ' last semicolon, are skipped.
                        For Each statement As String In script.Split(";"c)
                            If statement.Trim().Length > 0 Then dal.ExecuteNonQuery(statement.Trim())
                        Next
                    End Using
                End If
            Catch
                ' On any failure the access is closed before the exception goes on.
                ' m_SchemaChecked stays False, so the check runs again on the next call.
                dal.Close()
                Throw
            End Try
            m_SchemaChecked = True
        End If
        ' After the first successful check, calls only build a new DataAccessLayer for the same
        ' connection.
        Return dal
    End Function

    Private Function GetDataFolders(ByVal FolderType As DataFolder.FolderTypes) As DataFolders
        If Not m_HasInitialized Then Initialize()
        ' Query folders and any folder type not listed here share the query folder list.
        Select Case FolderType
            Case DataFolder.FolderTypes.Data_Source_Folder : Return m_DataSourceFolders
            Case DataFolder.FolderTypes.Data_Report_Folder : Return m_DataReportFolders
            Case DataFolder.FolderTypes.Data_Execution_Plan_Folder : Return m_DataExecutionPlanFolders
            Case DataFolder.FolderTypes.Data_Output_Folder : Return m_DataOutputFolders
        End Select
        Return m_DataCommandQueryFolders
    End Function

    ''' <summary>
    ''' An item's row values (its Export) as XML with their schema; the items' together.
    ''' </summary>
    Private Shared Function GetItemData(ByVal item As EngineDataClassBase) As String
        Using writer As New StringWriter
            ' Writing the schema with the rows lets ImportItem read the data back with its column
            ' types. This same string is what the change snapshots hold and compare.
            item.Export().WriteXml(writer, XmlWriteMode.WriteSchema)
            Return writer.ToString()
        End Using
    End Function

    Private Shared Function GetItemsData(ByVal items As IList) As String
        ' Joins in list order, so merely reordering a list changes the result and counts as a
        ' change.
        Return String.Join(vbLf, items.Cast(Of EngineDataClassBase).Select(Function(i) GetItemData(i)))
    End Function

    Private Function HasItemsChanged(ByVal table As String, ByVal items As IList, Optional ByVal folderType As Integer = -1) As Boolean
        If Not m_HasInitialized Then Initialize()
        ' With no snapshot for this table and folder type (never loaded or saved, or after
        ' ClearFlags), a list counts as changed only if it has items. Example: an empty reports
        ' list gives False, and a list of two reports gives True.
        If Not m_Snapshots.ContainsKey(table & folderType) Then Return items.Count > 0
        Try
            ' Compares the current items' XML with the snapshot; under Option Compare Text a
            ' change of letter case alone is not seen. DeleteItem leaves the snapshot alone, so
            ' after a delete this gives True until the next save or load.
            Return m_Snapshots(table & folderType) <> GetItemsData(items)
        Catch ex As Exception
            ' An item whose values can't be read can't be seen to be saved.
            Return True
        End Try
    End Function

    ''' <summary>The item, filled from its row's item data (the XML that SaveItems writes).</summary>
    Private Shared Function ImportItem(Of T As EngineDataClassBase)(ByVal item As T, ByVal itemData As String) As T
        Dim data As New DataSet
        ' The item data carries its own schema, so ReadSchema rebuilds the tables with their types
        ' before Import fills the item.
        data.ReadXml(New StringReader(itemData), XmlReadMode.ReadSchema)
        item.Import(data)
        Return item
    End Function

    ''' <summary>
    ''' Reads the items of a store table (of one folder type) into the list; False when the store
    ''' can't be read.
    ''' </summary>
    Private Function LoadItems(Of T As {EngineDataClassBase, New})(ByVal table As String, ByVal items As IList, Optional ByVal folderType As Integer = -1) As Boolean
        Dim dal As DataAccessLayer = Nothing
        m_IsLoading = True
        Try
            dal = GetStoreAccess()
            ' The folder-type filter is added only for folders (folderType of 0 or more). The
            ' other tables are queried without a folder_type condition.
            If folderType >= 0 Then dal.AddParameter("@folder_type", folderType)
            ' Table names are joined into the SQL text and only this class's literal names reach
            ' it; values go as parameters. Rows come back ordered by item_name.
            Dim rows As DataRowCollection = dal.ExecuteDataSet("SELECT item_data FROM " & table & If(folderType >= 0, " WHERE folder_type = @folder_type", "") & " ORDER BY item_name").Tables(0).Rows
            ' The list is emptied only after the select has returned, so a failed query leaves the
            ' old items. A row that fails to import part way leaves the list holding only the rows
            ' read before it.
            items.Clear()
            For Each row As DataRow In rows
                items.Add(ImportItem(New T, CStr(row(0))))
            Next
            ' The snapshot is the re-export of the items just imported, so a later HasItemsChanged
            ' compares exports with exports, not with the stored text.
            m_Snapshots(table & folderType) = GetItemsData(items)
            Return True
        Catch ex As Exception
            ' Failures are written to the trace and reported only as False; the exception does not
            ' reach the caller.
            Trace.WriteLine("Data Store: " & table & ": " & ex.Message)
            Return False
        Finally
            If dal IsNot Nothing Then dal.Close()
            m_IsLoading = False
        End Try
    End Function

    ''' <summary>
    ''' Writes the list's items as rows of a store table (of one folder type), each under its
    ''' GUID (a new one where it has none) and name, with an ID of its own (the next free one of
    ''' the list and the table where it has none); the table's other rows (another program's items)
    ''' stay. False when the store can't be written.
    ''' </summary>
    Private Function SaveItems(ByVal table As String, ByVal items As IList, ByVal getName As Func(Of Object, String), Optional ByVal folderType As Integer = -1) As Boolean
        Dim dal As DataAccessLayer = Nothing
        m_IsSaving = True
        Try
            dal = GetStoreAccess()
            dal.Open()
            ' Starts from the highest ID in the list, which is 0 for an empty list because
            ' DefaultIfEmpty supplies a single 0.
            Dim lastID As Integer = items.Cast(Of EngineDataClassBase).Select(Function(i) i.ID).DefaultIfEmpty().Max()
            ' The table is read only when some item still needs an ID, and the stored rows' IDs
            ' then raise lastID. Example: list IDs 3, 0 and 0 with a highest stored ID of 7 give
            ' the two new items 8 and 9, in list order.
            Dim newItem As EngineDataClassBase = items.Cast(Of EngineDataClassBase).FirstOrDefault(Function(i) i.ID = 0)
            If newItem IsNot Nothing Then
                If folderType >= 0 Then dal.AddParameter("@folder_type", folderType)
                For Each row As DataRow In dal.ExecuteDataSet("SELECT item_data FROM " & table & If(folderType >= 0, " WHERE folder_type = @folder_type", "")).Tables(0).Rows
                    ' Each row is imported into a fresh object of the new item's type only to read
                    ' its ID, so every row of this table (of this folder type) must import into
                    ' that type.
                    lastID = Math.Max(lastID, ImportItem(DirectCast(Activator.CreateInstance(newItem.GetType()), EngineDataClassBase), CStr(row(0))).ID)
                Next
            End If
            For Each item As EngineDataClassBase In items
                ' The GUID and ID are set on the item itself before its data is exported. Both are
                ' therefore stored in item_data and stay with the object after the save.
                If String.IsNullOrEmpty(item.GUID) Then item.GUID = System.Guid.NewGuid().ToString()
                If item.ID = 0 Then
                    lastID += 1
                    item.ID = lastID
                End If
                ' Cleared before each statement so parameters from the ID scan or the previous
                ' item do not pile up on the command.
                dal.ClearCommand()
                dal.AddParameter("@item_guid", item.GUID)
                ' Deleting and then inserting by GUID replaces the item's row, so a renamed item
                ' still has one row. The delete does not filter by folder type. Items removed from
                ' the list keep their rows, which only DeleteItem removes.
                dal.ExecuteNonQuery("DELETE FROM " & table & " WHERE item_guid = @item_guid")
                dal.ClearCommand()
                dal.AddParameter("@item_guid", item.GUID)
                dal.AddParameter("@item_name", getName(item))
                If folderType >= 0 Then dal.AddParameter("@folder_type", folderType)
                dal.AddParameter("@item_data", GetItemData(item))
                ' modified_date takes the local time of this save.
                dal.AddParameter("@modified_date", Now)
                dal.ExecuteNonQuery("INSERT INTO " & table & " (item_guid, item_name, " & If(folderType >= 0, "folder_type, ", "") & "item_data, modified_date) VALUES (@item_guid, @item_name, " &
                                    If(folderType >= 0, "@folder_type, ", "") & "@item_data, @modified_date)")
            Next
            ' The snapshot is taken only when every row was written. A failure part way leaves the
            ' rows written before it and the old snapshot, so the list still shows as changed.
            m_Snapshots(table & folderType) = GetItemsData(items)
            Return True
        Catch ex As Exception
            Trace.WriteLine("Data Store: " & table & ": " & ex.Message)
            Return False
        Finally
            If dal IsNot Nothing Then dal.Close()
            m_IsSaving = False
        End Try
    End Function

    ''' <summary>
    ''' Removes the items of the name from the list and from the store table; False when there was
    ''' none.
    ''' </summary>
    Private Function DeleteItem(ByVal table As String, ByVal items As IList, ByVal getName As Func(Of Object, String), ByVal name As String) As Boolean
        If Not m_HasInitialized Then Initialize()
        ' Names are matched without regard to case, and every match is removed from the list, not
        ' just the first.
        Dim found As List(Of Object) = items.Cast(Of Object).Where(Function(i) String.Equals(getName(i), name, StringComparison.OrdinalIgnoreCase)).ToList()
        For Each item As Object In found
            items.Remove(item)
        Next
        Dim count As Integer = 0
        Dim dal As DataAccessLayer = Nothing
        Try
            dal = GetStoreAccess()
            ' Rows are removed by item_name alone, using the database's own comparison, whatever
            ' their GUID or folder type.
            dal.AddParameter("@item_name", name)
            count = dal.ExecuteNonQuery("DELETE FROM " & table & " WHERE item_name = @item_name")
        Catch ex As Exception
            ' A store failure is only traced. The list removal still stands, and the result then
            ' depends only on whether the list held the name.
            Trace.WriteLine("Data Store: " & table & ": " & ex.Message)
        Finally
            If dal IsNot Nothing Then dal.Close()
        End Try
        ' True when either the list or the table had the name, so an item that was only in memory
        ' still reports as deleted.
        Return count > 0 OrElse found.Count > 0
    End Function

    ''' <summary>
    ''' The items of a table SaveXML wrote, into the list (folders, where it is Nothing, into those
    ''' of their type); the number read.
    ''' </summary>
    Private Function ReadItemsTable(Of T As {EngineDataClassBase, New})(ByVal data As DataSet, ByVal table As String, ByVal items As IList) As Integer
        ' A missing table, or one without item_data, adds 0, so a file holding only some kinds
        ' still loads the rest.
        If Not data.Tables.Contains(table) OrElse Not data.Tables(table).Columns.Contains("item_data") Then Return 0
        For Each row As DataRow In data.Tables(table).Rows
            Dim item As T = ImportItem(New T, CStr(row("item_data")))
            ' The item_guid column, when present and not null, overrides the GUID carried inside
            ' item_data.
            If data.Tables(table).Columns.Contains("item_guid") AndAlso Not IsDBNull(row("item_guid")) Then item.GUID = CStr(row("item_guid"))
            ' When no list is given, each row must be a DataFolder, and it goes to the folder list
            ' of its own FolderType. If short-circuits, so GetDataFolders is reached only in that
            ' case.
            Dim list As IList = If(items, GetDataFolders(CType(CObj(item), DataFolder).FolderType))
            ' An item with an empty GUID never matches and is appended. A matching item replaces
            ' the existing one at the same position, keeping the list's order.
            Dim same As Object = list.Cast(Of EngineDataClassBase).FirstOrDefault(Function(i) Not String.IsNullOrEmpty(item.GUID) AndAlso i.GUID = item.GUID)
            If same Is Nothing Then list.Add(item) Else list(list.IndexOf(same)) = item
        Next
        ' Counts every row read, replaced items included, so the total can exceed the number of
        ' new items.
        Return data.Tables(table).Rows.Count
    End Function

    Private Shared Sub AddItemsTable(ByVal data As DataSet, ByVal table As String, ByVal items As IList, ByVal getName As Func(Of Object, String))
        ' The table is created on first use, so repeated calls with the same name add to one
        ' table. SaveXML relies on this to put all five folder lists in data_folders.
        If Not data.Tables.Contains(table) Then
            data.Tables.Add(table)
            data.Tables(table).Columns.Add("item_guid")
            data.Tables(table).Columns.Add("item_name")
            data.Tables(table).Columns.Add("item_data")
        End If
        For Each item As EngineDataClassBase In items
            ' All three columns are plain strings. An item that was never saved has no GUID, so
            ' reading the file back appends it rather than replacing one.
            data.Tables(table).Rows.Add(item.GUID, getName(item), GetItemData(item))
        Next
    End Sub

#End Region

#Region "Properties"

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property IsBusy As Boolean
        Get
            ' True while a LoadItems or SaveItems call on this store is running.
            Return m_IsLoading OrElse m_IsSaving
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property IsLoading As Boolean
        Get
            Return m_IsLoading
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property IsSaving As Boolean
        Get
            Return m_IsSaving
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataCommandQueries As Boolean
        Get
            Return m_DSLoadedDataQueries
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataSources As Boolean
        Get
            Return m_DSLoadedDataSources
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataReports As Boolean
        Get
            Return m_DSLoadedDataReports
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataExecutionPlans As Boolean
        Get
            Return m_DSLoadedDataExecutionPlans
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataOutputs As Boolean
        Get
            Return m_DSLoadedDataOutputs
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataSchedules As Boolean
        Get
            Return m_DSLoadedDataSchedules
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataCommandQueryFolders As Boolean
        Get
            Return m_DSLoadedDataQueryFolders
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataSourceFolders As Boolean
        Get
            Return m_DSLoadedDataSourceFolders
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataReportFolders As Boolean
        Get
            Return m_DSLoadedDataReportFolders
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataExecutionPlanFolders As Boolean
        Get
            Return m_DSLoadedDataExecutionPlanFolders
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataOutputFolders As Boolean
        Get
            Return m_DSLoadedDataOutputFolders
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property DataQueryCount As Integer
        Get
            ' Gives 0 rather than failing when Initialize has not yet created the list; the other
            ' counts do the same.
            Return If(m_DataCommandQueries Is Nothing, 0, m_DataCommandQueries.Count)
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property DataSourceCount As Integer
        Get
            Return If(m_DataSources Is Nothing, 0, m_DataSources.Count)
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property DataReportCount As Integer
        Get
            Return If(m_DataReports Is Nothing, 0, m_DataReports.Count)
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property DataExecutionPlansCount As Integer
        Get
            Return If(m_DataExecutionPlans Is Nothing, 0, m_DataExecutionPlans.Count)
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property DataOutputCount As Integer
        Get
            Return If(m_DataOutputs Is Nothing, 0, m_DataOutputs.Count)
        End Get
    End Property

    Public Function HasChanged() As Boolean

        ' OrElse stops at the first kind that reports a change, so the remaining exports are not
        ' built.
        Return HasDataCommandQueriesChanged() OrElse HasDataSourcesChanged() OrElse HasDataReportsChanged() OrElse HasDataExecutionPlansChanged() OrElse
               HasDataOutputsChanged() OrElse HasDataSchedulesChanged() OrElse HasDataFoldersChanged()
    End Function

    ''' <summary>
    ''' Returns list of data command queries stored in data store.
    ''' </summary>
    ''' <remarks></remarks>
    <Browsable(False), XmlArray("DataCommandQueries"), XmlArrayItem("DataCommandQuery", GetType(DataCommandQuery))> _
    Public Property DataCommandQueries As DataCommandQueries
        Get
            Return m_DataCommandQueries
        End Get
        Set(ByVal value As DataCommandQueries)
            ' Replacing the list keeps the old list's snapshot, so HasDataCommandQueriesChanged
            ' compares the new list with what was last loaded or saved. The other setters behave
            ' the same way.
            m_DataCommandQueries = value
        End Set
    End Property

    ''' <summary>
    ''' Returns list of data sources stored in this data store.
    ''' </summary>
    ''' <remarks></remarks>
    <Browsable(False), XmlArray("DataSourceConnections"), XmlArrayItem("DataSourceConnection", GetType(DataSourceConnection))> _
    Public Property DataSources As DataSourceConnections
        Get
            Return m_DataSources
        End Get
        Set(ByVal value As DataSourceConnections)
            m_DataSources = value
        End Set
    End Property

    ''' <summary>
    ''' Returns list of data reports stored in this data store.
    ''' </summary>
    ''' <remarks></remarks>
    <Browsable(False), XmlArray("DataReports"), XmlArrayItem("DataReport", GetType(DataReport))> _
    Public Property DataReports As DataReports
        Get
            Return m_DataReports
        End Get
        Set(ByVal value As DataReports)
            m_DataReports = value
        End Set
    End Property

    <Browsable(False), XmlArray("DataExecutionPlans"), XmlArrayItem("DataExecutionPlan", GetType(DataExecutionPlan))> _
    Public Property DataExecutionPlans As DataExecutionPlans
        Get
            Return m_DataExecutionPlans
        End Get
        Set(ByVal value As DataExecutionPlans)
            m_DataExecutionPlans = value
        End Set
    End Property

    <Browsable(False), XmlArray("DataOutputs"), XmlArrayItem("DataOutput", GetType(DataOutput))> _
    Public Property DataOutputs As DataOutputs
        Get
            Return m_DataOutputs
        End Get
        Set(ByVal value As DataOutputs)
            m_DataOutputs = value
        End Set
    End Property

    <Browsable(False), XmlArray("DataQueryFolders"), XmlArrayItem("DataQueryFolder", GetType(DataFolder))> _
    Public Property DataQueryFolders As DataFolders
        Get
            ' The serializer writes this list under DataQueryFolders. It is the same list
            ' GetDataFolders returns for query folders and any unlisted folder type.
            Return m_DataCommandQueryFolders
        End Get
        Set(ByVal value As DataFolders)
            m_DataCommandQueryFolders = value
        End Set
    End Property

    <Browsable(False), XmlArray("DataSourceFolders"), XmlArrayItem("DataSourceFolder", GetType(DataFolder))> _
    Public Property DataSourceFolders As DataFolders
        Get
            Return m_DataSourceFolders
        End Get
        Set(ByVal value As DataFolders)
            m_DataSourceFolders = value
        End Set
    End Property

    <Browsable(False), XmlArray("DataReportFolders"), XmlArrayItem("DataReportFolder", GetType(DataFolder))> _
    Public Property DataReportFolders As DataFolders
        Get
            Return m_DataReportFolders
        End Get
        Set(ByVal value As DataFolders)
            m_DataReportFolders = value
        End Set
    End Property

    <Browsable(False), XmlArray("DataExecutionPlanFolders"), XmlArrayItem("DataExecutionPlanFolder", GetType(DataFolder))> _
    Public Property DataExecutionPlanFolders As DataFolders
        Get
            Return m_DataExecutionPlanFolders
        End Get
        Set(ByVal value As DataFolders)
            m_DataExecutionPlanFolders = value
        End Set
    End Property

    <Browsable(False), XmlArray("DataOutputFolders"), XmlArrayItem("DataOutputFolder", GetType(DataFolder))> _
    Public Property DataOutputFolders As DataFolders
        Get
            Return m_DataOutputFolders
        End Get
        Set(ByVal value As DataFolders)
            m_DataOutputFolders = value
        End Set
    End Property

    <Browsable(False), XmlArray("DataSchedules"), XmlArrayItem("DataSchedule", GetType(DataSchedule))> _
    Public Property DataSchedules As DataSchedules
        Get
            Return m_DataSchedules
        End Get
        Set(ByVal value As DataSchedules)
            m_DataSchedules = value
        End Set
    End Property

#End Region

#Region "Methods"

    Public Function Load() As Boolean

        ' Opens the store (its tables made from the schema file on an empty database) and reads
        ' its queries, sources, reports, plans, outputs, schedules and folders.
        RaiseEvent Loading(Me, EventArgs.Empty)
        If Not m_HasInitialized Then Initialize()
        ' And, not AndAlso, so every kind is read even after one fails, and loaded is True only if
        ' all of them succeed.
        Dim loaded As Boolean = LoadDataCommandQueries() And LoadDataSources() And LoadDataReports() And LoadDataExecutionPlans() And
                                LoadDataOutputs() And LoadDataSchedules()
        For Each folderType As DataFolder.FolderTypes In {DataFolder.FolderTypes.Data_Query_Folder, DataFolder.FolderTypes.Data_Source_Folder, DataFolder.FolderTypes.Data_Report_Folder,
                                                          DataFolder.FolderTypes.Data_Execution_Plan_Folder, DataFolder.FolderTypes.Data_Output_Folder}
            ' LoadDataFolders comes first in the And and runs for each of the five types whatever
            ' happened before. It is followed by one LoadProgress per type.
            loaded = LoadDataFolders(folderType) And loaded
            RaiseEvent LoadProgress(Me, New LoadProgressEventArgs)
        Next
        ' A store that opens is active: each opening is an activation.
        IsActive = loaded
        If loaded Then
            ' Only a fully successful load stamps the activation time and adds one to the count. A
            ' failed load just leaves IsActive False.
            ActivatedDate = Now
            ActivatedCount += 1
        End If
        Return loaded
    End Function

    Public Function LoadDataCommandQueries() As Boolean

        ' The list is taken from the property before LoadItems runs, so it must already exist
        ' (Load or Initialize creates it). A Nothing list makes the load fail and return False;
        ' the other single-kind loads behave the same way.
        m_DSLoadedDataQueries = LoadItems(Of DataCommandQuery)("data_command_queries", DataCommandQueries)
        Return m_DSLoadedDataQueries
    End Function

    Public Function LoadDataSources() As Boolean

        m_DSLoadedDataSources = LoadItems(Of DataSourceConnection)("data_sources", DataSources)
        Return m_DSLoadedDataSources
    End Function

    Public Function LoadDataReports() As Boolean

        m_DSLoadedDataReports = LoadItems(Of DataReport)("data_reports", DataReports)
        Return m_DSLoadedDataReports
    End Function

    Public Function LoadDataExecutionPlans() As Boolean

        m_DSLoadedDataExecutionPlans = LoadItems(Of DataExecutionPlan)("data_execution_plans", DataExecutionPlans)
        Return m_DSLoadedDataExecutionPlans
    End Function

    Public Function LoadDataOutputs() As Boolean

        m_DSLoadedDataOutputs = LoadItems(Of DataOutput)("data_outputs", DataOutputs)
        Return m_DSLoadedDataOutputs
    End Function

    Public Function LoadDataSchedules() As Boolean

        m_DSLoadedDataSchedules = LoadItems(Of DataSchedule)("data_schedules", DataSchedules)
        Return m_DSLoadedDataSchedules
    End Function

    Public Function LoadDataFolders(Optional ByVal FoldersType As DataFolder.FolderTypes = DataFolder.FolderTypes.Data_Query_Folder) As Boolean

        ' Unlike the other single-kind loads, this one initializes the store through
        ' GetDataFolders before taking the list. Only rows of this folder type are read into it.
        Dim loaded As Boolean = LoadItems(Of DataFolder)("data_folders", GetDataFolders(FoldersType), FoldersType)
        Select Case FoldersType
            Case DataFolder.FolderTypes.Data_Query_Folder : m_DSLoadedDataQueryFolders = loaded
            Case DataFolder.FolderTypes.Data_Source_Folder : m_DSLoadedDataSourceFolders = loaded
            Case DataFolder.FolderTypes.Data_Report_Folder : m_DSLoadedDataReportFolders = loaded
            Case DataFolder.FolderTypes.Data_Execution_Plan_Folder : m_DSLoadedDataExecutionPlanFolders = loaded
            Case DataFolder.FolderTypes.Data_Output_Folder : m_DSLoadedDataOutputFolders = loaded
        End Select
        Return loaded
    End Function

    ''' <summary>
    ''' Saves the database as an external XML file. Not Supported,
    ''' </summary>
    ''' <param name="FilePath"></param>
    ''' <remarks></remarks>
    Public Sub SaveXML(ByVal FilePath As String)

        ' The store's items, one table per kind (folders with their type), as one XML file.
        If Not m_HasInitialized Then Initialize()
        ' WriteXml without a mode writes rows only, with no schema, so LoadXML infers every column
        ' as text, which is all item_guid and item_data need. An existing file at the path is
        ' overwritten.
        Dim data As New DataSet("DataStore")
        AddItemsTable(data, "data_command_queries", DataCommandQueries, Function(i) DirectCast(i, DataCommandQuery).QueryName)
        AddItemsTable(data, "data_sources", DataSources, Function(i) DirectCast(i, DataEngine.Core.DataSourceConnection).GetDataName())
        AddItemsTable(data, "data_reports", DataReports, Function(i) DirectCast(i, DataReport).ReportName)
        AddItemsTable(data, "data_execution_plans", DataExecutionPlans, Function(i) DirectCast(i, DataExecutionPlan).PlanName)
        AddItemsTable(data, "data_outputs", DataOutputs, Function(i) DirectCast(i, DataOutput).OutputName)
        AddItemsTable(data, "data_schedules", DataSchedules, Function(i) DirectCast(i, DataSchedule).Name)
        ' The five folder lists share the data_folders table, and each folder's type travels
        ' inside its item data.
        For Each folders As DataFolders In {m_DataCommandQueryFolders, m_DataSourceFolders, m_DataReportFolders, m_DataExecutionPlanFolders, m_DataOutputFolders}
            AddItemsTable(data, "data_folders", folders, Function(i) DirectCast(i, DataFolder).FolderName)
        Next
        data.WriteXml(FilePath)
    End Sub

    ''' <summary>
    ''' Reads back a file SaveXML wrote: each item takes the place of the store's item of its GUID,
    ''' or joins its kind (a folder the folders of its type). Returns the number of items read.
    ''' </summary>
    Public Function LoadXML(ByVal FilePath As String) As Integer
        If Not m_HasInitialized Then Initialize()
        Dim data As New DataSet
        ' Items are only merged into the in-memory lists; nothing reaches the database until Save.
        ' HasChanged then reports the kinds whose items differ from their snapshots.
        data.ReadXml(FilePath)
        ' The kinds are read in the order shown and their counts summed. Folders pass Nothing so
        ' that each one goes to the list of its own type.
        Return ReadItemsTable(Of DataCommandQuery)(data, "data_command_queries", DataCommandQueries) + ReadItemsTable(Of DataSourceConnection)(data, "data_sources", DataSources) +
               ReadItemsTable(Of DataReport)(data, "data_reports", DataReports) + ReadItemsTable(Of DataExecutionPlan)(data, "data_execution_plans", DataExecutionPlans) +
               ReadItemsTable(Of DataOutput)(data, "data_outputs", DataOutputs) + ReadItemsTable(Of DataSchedule)(data, "data_schedules", DataSchedules) +
               ReadItemsTable(Of DataFolder)(data, "data_folders", Nothing)
    End Function

    Public Sub Clean()


    End Sub

    Public Sub Save(Optional ByVal CreateBackup As Boolean = False)

        ' Each kind and folder type is saved in turn without checking the results, so one failure
        ' does not stop the rest and Save itself reports nothing.
        SaveDataCommandQueries(CreateBackup)
        SaveDataSources(CreateBackup)
        SaveDataReports(CreateBackup)
        SaveDataExecutionPlans(CreateBackup)
        SaveDataOutputs(CreateBackup)
        SaveDataSchedules(CreateBackup)
        For Each folderType As DataFolder.FolderTypes In {DataFolder.FolderTypes.Data_Query_Folder, DataFolder.FolderTypes.Data_Source_Folder, DataFolder.FolderTypes.Data_Report_Folder,
                                                          DataFolder.FolderTypes.Data_Execution_Plan_Folder, DataFolder.FolderTypes.Data_Output_Folder}
            SaveDataFolders(folderType, CreateBackup)
        Next
    End Sub

    Public Function HasDataCommandQueriesChanged() As Boolean

        Return HasItemsChanged("data_command_queries", DataCommandQueries)
    End Function

    Public Function SaveDataCommandQueries(Optional ByVal CreateBackup As Boolean = False) As Boolean

        ' The query name becomes item_name, which DeleteDataCommandQuery later matches to remove
        ' the row.
        Return SaveItems("data_command_queries", DataCommandQueries, Function(i) DirectCast(i, DataCommandQuery).QueryName)
    End Function

    Public Function HasDataSourcesChanged() As Boolean

        Return HasItemsChanged("data_sources", DataSources)
    End Function

    Public Function SaveDataSources(Optional ByVal CreateBackup As Boolean = False) As Boolean

        Return SaveItems("data_sources", DataSources, Function(i) DirectCast(i, DataEngine.Core.DataSourceConnection).GetDataName())
    End Function

    Public Function HasDataReportsChanged() As Boolean

        Return HasItemsChanged("data_reports", DataReports)
    End Function

    Public Function HasDataOutputsChanged() As Boolean

        Return HasItemsChanged("data_outputs", DataOutputs)
    End Function

    Public Function SaveDataReports(Optional ByVal CreateBackup As Boolean = False) As Boolean

        Return SaveItems("data_reports", DataReports, Function(i) DirectCast(i, DataReport).ReportName)
    End Function

    Public Function HasDataExecutionPlansChanged() As Boolean

        Return HasItemsChanged("data_execution_plans", DataExecutionPlans)
    End Function

    Public Function SaveDataExecutionPlans(Optional ByVal CreateBackup As Boolean = False) As Boolean

        Return SaveItems("data_execution_plans", DataExecutionPlans, Function(i) DirectCast(i, DataExecutionPlan).PlanName)
    End Function

    Public Function SaveDataSchedules(Optional ByVal CreateBackup As Boolean = False) As Boolean

        Return SaveItems("data_schedules", DataSchedules, Function(i) DirectCast(i, DataSchedule).Name)
    End Function

    Public Function SaveDataOutputs(Optional ByVal CreateBackup As Boolean = False) As Boolean

        Return SaveItems("data_outputs", DataOutputs, Function(i) DirectCast(i, DataOutput).OutputName)
    End Function

    Public Function HasDataFoldersChanged() As Boolean

        For Each folderType As DataFolder.FolderTypes In {DataFolder.FolderTypes.Data_Query_Folder, DataFolder.FolderTypes.Data_Source_Folder, DataFolder.FolderTypes.Data_Report_Folder,
                                                          DataFolder.FolderTypes.Data_Execution_Plan_Folder, DataFolder.FolderTypes.Data_Output_Folder}
            ' Checks the five folder types in turn and returns at the first that changed.
            If HasDataFoldersChanged(folderType) Then Return True
        Next
        Return False
    End Function

    Public Function HasDataFoldersChanged(ByVal FolderType As DataFolder.FolderTypes) As Boolean

        ' The folder type number is part of the snapshot key, so each folder type is compared only
        ' with its own last load or save.
        Return HasItemsChanged("data_folders", GetDataFolders(FolderType), FolderType)
    End Function

    Public Function SaveDataFolders(Optional ByVal FolderType As DataFolder.FolderTypes = DataFolder.FolderTypes.Data_Query_Folder, Optional ByVal CreateBackup As Boolean = False) As Boolean

        ' Rows are written with this folder type and only this type's list is saved. The default
        ' is the query folders.
        Return SaveItems("data_folders", GetDataFolders(FolderType), Function(i) DirectCast(i, DataFolder).FolderName, FolderType)
    End Function

    Public Function HasDataSchedulesChanged() As Boolean

        Return HasItemsChanged("data_schedules", DataSchedules)
    End Function

    Public Function GetActiveSchedulesCount() As Integer

        ' The enabled schedules of the store's list and of its execution plans (those the scheduler runs).
        Dim count As Integer = If(m_DataSchedules Is Nothing, 0, m_DataSchedules.Where(Function(s) s.Schedule IsNot Nothing AndAlso s.Schedule.Enabled).Count())
        ' Example: five schedules with two enabled, and four plans of which one has an enabled
        ' schedule, give 3. Entries without a schedule are skipped, and a missing list counts as
        ' 0.
        If m_DataExecutionPlans IsNot Nothing Then count += m_DataExecutionPlans.Where(Function(p) p.DataSchedule IsNot Nothing AndAlso p.DataSchedule.Enabled).Count()
        Return count
    End Function

    Public Function DeleteDataCommandQuery(ByVal DataCommandQueryName As String) As Boolean

        ' The query's snapshots go with it.
        Dim ids As List(Of Integer) = DataCommandQueries.Where(Function(q) String.Equals(q.QueryName, DataCommandQueryName, StringComparison.OrdinalIgnoreCase)).Select(Function(q) q.ID).ToList()
        Dim deleted As Boolean = DeleteItem("data_command_queries", DataCommandQueries, Function(i) DirectCast(i, DataCommandQuery).QueryName, DataCommandQueryName)
        Try
            For Each id As Integer In ids
                ' A snapshot failure is only traced and does not change the result, which comes
                ' from the query deletion alone.
                Call New DataCommandSnapshot().DeleteSnapshots(id)
            Next
        Catch ex As Exception
            Trace.WriteLine("Data Store: data_command_snapshots: " & ex.Message)
        End Try
        Return deleted
    End Function

    Public Function DeleteDataSource(ByVal DataSourceName As String) As Boolean

        ' Sources are matched by GetDataName, the same name SaveDataSources stores as item_name.
        Return DeleteItem("data_sources", DataSources, Function(i) DirectCast(i, DataEngine.Core.DataSourceConnection).GetDataName(), DataSourceName)
    End Function

    Public Function DeleteDataReport(ByVal ReportName As String) As Boolean

        Return DeleteItem("data_reports", DataReports, Function(i) DirectCast(i, DataReport).ReportName, ReportName)
    End Function

    Public Function DeleteDataExecutionPlan(ByVal ExecutionPlanName As String) As Boolean

        Return DeleteItem("data_execution_plans", DataExecutionPlans, Function(i) DirectCast(i, DataExecutionPlan).PlanName, ExecutionPlanName)
    End Function

    Public Function DeleteDataOutput(ByVal DataOutputName As String) As Boolean

        Return DeleteItem("data_outputs", DataOutputs, Function(i) DirectCast(i, DataOutput).OutputName, DataOutputName)
    End Function

    Public Function DeleteDataSchedule(ByVal DataScheduleName As String) As Boolean

        Return DeleteItem("data_schedules", DataSchedules, Function(i) DirectCast(i, DataSchedule).Name, DataScheduleName)
    End Function

    Public Function GetDataName() As String

        ' The store's own name, else the name of its database.
        If Not m_HasInitialized Then Initialize()
        Return If(String.IsNullOrEmpty(Name), DatabaseName, Name)
    End Function

    Public Function GetDataServerName() As String

        If Not m_HasInitialized Then Initialize()
        ' This is the location that Initialize read from the connection string.
        Return DataServerName
    End Function

    Public Function GetReportDataXML(Optional ByVal ReportName As String = "", Optional ByVal DataType As Global.MIROVAN.DataConnect.Core.DataSourceTypes = Global.MIROVAN.DataConnect.Core.DataSourceTypes.None) As String

        Return Nothing
    End Function

    Public Shared Function GetAppCount() As Integer

        Return 0
    End Function

    Public Shared Function HasAppInstance() As Boolean

        Return True
    End Function

    Shared Sub New()
        ' LicenseManager.Validate throws a LicenseException when the license provider grants no
        ' license, so the type fails on first use rather than at some later call.
        LicenseManager.Validate(GetType(DataStore))
    End Sub

#End Region

End Class
