' Holds an XML-serializable store, rooted at a "DataStore" element and built on
' DataStoreConnection, that exposes collections of command queries, source connections, reports,
' execution plans, outputs, schedules and five folder lists. Callers pass through load,
' change-check, save and delete methods, then read state through the busy, loaded and count
' properties. As written, each Boolean method and property returns True, each count returns 0, and
' each string or collection getter returns Nothing. The collection setters discard their value,
' and the Sub members return without acting. Option Compare Text makes string comparisons in this
' file case-insensitive, so "data queries" = "Data Queries" is True.
Option Compare Text

Imports MIROVAN.DataEngine
Imports MIROVAN.DataEngine.Core

Namespace DataAssetEngine
''' <summary>
''' DATA STORE
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRootAttribute("DataStore"), System.Xml.Serialization.XmlTypeAttribute("DataStore")> _
Public Class DataStore
    Inherits DataConnect.Core.DataStoreConnection

#Region "ENUMS, EVENTS, & CONSTANTS"
    ''' <summary>
    ''' Datastore Resource Data Source(s)
    ''' </summary>
    Public Enum ResourceSources
        ''' <summary>
        ''' The values are set explicitly, so a source stored as its number (0 or 1) keeps its
        ''' meaning if members are reordered or added.
        ''' </summary>
        Embedded_Text = 0
        Shared_File = 1
    End Enum

    ''' <summary>
    ''' These root names are public constants, so other code can match them at compile time; under
    ''' Option Compare Text a comparison in this file ignores case.
    ''' </summary>
    Public Const DataQueryRootName As String = "Data Queries"
    Public Const DataSourceRootName As String = "Data Sources"
    Public Const DataReportRootName As String = "Data Reports"
    Public Const DataExecutionPlansRootName As String = "Data Execution Plans"
    Public Const DataOutputsRootName As String = "Data Outputs"
    Public Const DataFoldersRootName As String = "Data Folders"
    ''' <summary>
    ''' The .mdb extension is the Microsoft Access database file format; this name is only a default
    ''' file name.
    ''' </summary>
    Public Const DefaultMDBStoreFileName As String = "MyQueries.mdb"

#End Region

#Region "FIELDS"

    ''' <summary>
    ''' The loading flags are kept one per collection, and a single m_LoadingDataFolders covers
    ''' every folder kind, so folder loads cannot be told apart by this flag alone.
    ''' </summary>
    Private m_LoadingDataCommandQueries As Boolean
    Private m_LoadingDataSources As Boolean
    Private m_LoadingDataReports As Boolean
    Private m_LoadingDataExecutionPlans As Boolean
    Private m_LoadingDataOutputs As Boolean
    Private m_LoadingDataSchedules As Boolean
    Private m_LoadingDataFolders As Boolean
    ''' <summary>
    ''' The saving flags mirror the loading flags one to one, including the single shared flag for
    ''' all folder kinds.
    ''' </summary>
    Private m_SavingDataCommandQueries As Boolean
    Private m_SavingDataSources As Boolean
    Private m_SavingDataReports As Boolean
    Private m_SavingDataExecutionPlans As Boolean
    Private m_SavingDataOutputs As Boolean
    Private m_SavingDataSchedules As Boolean
    Private m_SavingDataFolders As Boolean
    ''' <summary>
    ''' The loaded flags split folders into five per-kind flags, one for each folder field below,
    ''' unlike the single loading and saving folder flags.
    ''' </summary>
    Private m_LoadedDataCommandQueries As Boolean
    Private m_LoadedDataSources As Boolean
    Private m_LoadedDataReports As Boolean
    Private m_LoadedDataExecutionPlans As Boolean
    Private m_LoadedDataOutputs As Boolean
    Private m_LoadedDataSchedules As Boolean
    Private m_LoadedDataCommandQueryFolders As Boolean
    Private m_LoadedDataSourceFolders As Boolean
    Private m_LoadedDataReportFolders As Boolean
    Private m_LoadedDataExecutionPlanFolders As Boolean
    Private m_LoadedDataOutputFolders As Boolean
    ''' <summary>
    ''' Dispose can use this flag to detect a repeated call on the same instance.
    ''' </summary>
    Private m_IsDisposed As Boolean
    ''' <summary>
    ''' These back GetDataName and GetDataServerName by name only; those methods return Nothing and
    ''' do not read these fields.
    ''' </summary>
    Private m_DataName As String
    Private m_DataServerName As String

    ''' <summary>
    ''' Declaring these collections WithEvents lets methods of this class subscribe with Handles
    ''' clauses. Assigning a new collection to one of these fields unhooks handlers from the old one
    ''' and hooks them to the new one.
    ''' </summary>
    Private WithEvents m_DataCommandQueries As DataCommandQueries
    Private WithEvents m_DataSources As DataSourceConnections
    Private WithEvents m_DataReports As DataReports
    Private WithEvents m_DataExecutionPlans As DataExecutionPlans
    Private WithEvents m_DataOutputs As DataOutputs
    Private WithEvents m_DataSchedules As DataTypes.DataSchedules

    ''' <summary>
    ''' The folder lists are plain fields, not WithEvents, so no Handles clause can attach to their
    ''' events; each holds the folders of one kind only.
    ''' </summary>
    Private m_DataQueryFolders As DataTypes.DataFolders
    Private m_DataSourceFolders As DataTypes.DataFolders
    Private m_DataReportFolders As DataTypes.DataFolders
    Private m_DataExecutionPlanFolders As DataTypes.DataFolders
    Private m_DataOutputFolders As DataTypes.DataFolders

#End Region

#Region "API"

    ''' <summary>
    ''' Is Shared, so it can be called without an instance; the body is empty, and a call changes no
    ''' state.
    ''' </summary>
    Public Shared Sub Open(ByVal e As DataSourceTypes, ByVal p As String)

    End Sub


    ''' <summary>
    ''' Initialize and ClearFlags are Overridable with empty bodies, so a derived class that
    ''' overrides them adds the whole behaviour; calling MyBase from such an override does nothing.
    ''' </summary>
    Public Overridable Sub Initialize()
    End Sub

    Public Overridable Sub ClearFlags()
    End Sub

    ''' <summary>
    ''' Follows the standard dispose pattern hook: disposing is True when reached through Dispose()
    ''' and False when reached from a finalizer.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    End Sub

    Public Overridable Sub Clear()
    End Sub

    ''' <summary>
    ''' Returns True without touching the loading or loaded flags, so a caller that branches on the
    ''' result always takes the success path.
    ''' </summary>
    Public Function Load() As Boolean
        Return True
    End Function

    Public Function LoadDataCommandQueries() As Boolean
        Return True
    End Function

    Public Function LoadDataSources() As Boolean
        Return True
    End Function

    Public Function LoadDataReports() As Boolean
        Return True
    End Function

    Public Function LoadDataExecutionPlans() As Boolean
        Return True
    End Function

    Public Function LoadDataOutputs() As Boolean
        Return True
    End Function

    Public Function LoadDataSchedules() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' With no argument, the folder kind defaults to Data_Query_Folder; to act on another kind,
    ''' pass it explicitly. The result is True for every kind.
    ''' </summary>
    Public Function LoadDataFolders(Optional ByVal e As DataTypes.DataFolder.FolderTypes = DataTypes.DataFolder.FolderTypes.Data_Query_Folder) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The string argument is accepted, but the body is empty and nothing is written.
    ''' </summary>
    Public Sub SaveXML(ByVal e As String)
    End Sub

    Public Sub Clean()
    End Sub

    ''' <summary>
    ''' The optional flag defaults to False, and the body is empty, so Save() and Save(True) behave
    ''' the same.
    ''' </summary>
    Public Sub Save(Optional ByVal e As Boolean = False)
    End Sub

    Public Function HasChanged() As Boolean
        Return True
    End Function

    Public Function HasDataCommandQueriesChanged() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Save DATA QUERIES
    ''' </summary>
    Public Function SaveDataCommandQueries(Optional ByVal e As Boolean = False) As Boolean
        ' Returns True whatever the flag, so a caller cannot use the result to tell whether
        ' anything was saved.
        Return True
    End Function

    Public Function HasDataSourcesChanged() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Like the other Save methods, this returns True whatever its flag, and m_SavingDataSources is
    ''' never set here.
    ''' </summary>
    Public Function SaveDataSources(Optional ByVal e As Boolean = False) As Boolean
        Return True
    End Function

    Public Function HasDataReportsChanged() As Boolean
        Return True
    End Function

    Public Function HasDataOutputsChanged() As Boolean
        Return True
    End Function

    Public Function SaveDataReports(Optional ByVal e As Boolean = False) As Boolean
        Return True
    End Function

    Public Function HasDataExecutionPlansChanged() As Boolean
        Return True
    End Function

    Public Function SaveDataExecutionPlans(Optional ByVal e As Boolean = False) As Boolean
        Return True
    End Function

    Public Function SaveDataSchedules(Optional ByVal e As Boolean = False) As Boolean
        Return True
    End Function

    Public Function SaveDataOutputs(Optional ByVal e As Boolean = False) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Check ALL Data Folders for CHANGES
    ''' </summary>
    Public Function HasDataFoldersChanged() As Boolean
        ' The parameterless overload is picked when no folder kind is passed; it returns True
        ' without checking any folder list.
        Return True
    End Function

    ''' <summary>
    ''' This overload is picked when a folder kind is passed; it also returns True for every kind,
    ''' so both overloads agree.
    ''' </summary>
    Public Function HasDataFoldersChanged(ByVal e As DataTypes.DataFolder.FolderTypes) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' SAVE All Data Folders
    ''' </summary>
    Public Function SaveDataFolders(Optional ByVal e As DataTypes.DataFolder.FolderTypes = DataTypes.DataFolder.FolderTypes.Data_Query_Folder, Optional ByVal p As Boolean = False) As Boolean
        ' Both parameters are optional: SaveDataFolders() means query folders with the flag False.
        ' Passing only the flag needs a named argument, as in SaveDataFolders(p:=True).
        Return True
    End Function

    Public Function HasDataSchedulesChanged() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns 0, so code that enables work only when schedules are active sees none.
    ''' </summary>
    Public Function GetActiveSchedulesCount() As Integer
        Return 0
    End Function

    ''' <summary>
    ''' The name argument is ignored, and True is returned even for Nothing, an empty string or a
    ''' name that is not in the store.
    ''' </summary>
    Public Function DeleteDataCommandQuery(ByVal e As String) As Boolean
        Return True
    End Function

    Public Function DeleteDataSource(ByVal e As String) As Boolean
        Return True
    End Function

    Public Function DeleteDataReport(ByVal e As String) As Boolean
        Return True
    End Function

    Public Function DeleteDataExecutionPlan(ByVal e As String) As Boolean
        Return True
    End Function

    Public Function DeleteDataOutput(ByVal e As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Like the other Delete methods, this returns True for any name, including Nothing.
    ''' </summary>
    Public Function DeleteDataSchedule(ByVal e As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns Nothing and not m_DataName, so a caller that reads .Length on the result throws
    ''' NullReferenceException.
    ''' </summary>
    Public Function GetDataName() As String
        Return Nothing
    End Function

    Public Function GetDataServerName() As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Both parameters are optional, defaulting to an empty string and DataSourceTypes.None; the
    ''' result is Nothing for any input.
    ''' </summary>
    Public Function GetReportDataXML(Optional ByVal e As String = "", Optional ByVal p As MIROVAN.DataConnect.Core.DataSourceTypes = MIROVAN.DataConnect.Core.DataSourceTypes.None) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Is Shared, so it needs no instance; it returns 0, while HasAppInstance returns True, so
    ''' these two do not agree.
    ''' </summary>
    Public Shared Function GetAppCount() As Integer
        Return 0
    End Function

    Public Shared Function HasAppInstance() As Boolean
        Return True
    End Function

#End Region

#Region "EVENTS"

    ''' <summary>
    ''' Carries plain EventArgs, so a handler learns only that a load started, not which collection
    ''' is loading.
    ''' </summary>
    Public Event Loading(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' ProgressChangedEventArgs gives handlers ProgressPercentage and UserState, which suits a load
    ''' that reports steps.
    ''' </summary>
    Public Event LoadProgress(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)


#End Region

#Region "IS BUSY"

    ''' <summary>
    ''' XmlIgnore keeps this runtime state out of the XML document, and Browsable(False) hides it
    ''' from property grids; the same pair is used on every state and count property below.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    <ComponentModel.Browsable(False)> _
    Public ReadOnly Property IsBusy() As Boolean
        Get
            ' Returns True, so a loop such as Do While IsBusy never ends on this property alone.
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Check if any of the DATASET's are being loaded
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    <ComponentModel.Browsable(False)> _
    Public ReadOnly Property IsLoading() As Boolean
        Get
            ' Returns True without reading any m_Loading flag.
            Return True
        End Get
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    <ComponentModel.Browsable(False)> _
    Public ReadOnly Property IsSaving As Boolean
        Get
            ' Returns True without reading any m_Saving flag.
            Return True
        End Get
    End Property

#End Region

#Region "INIT REFERENCES"

    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property LoadedDataCommandQueries() As Boolean
        Get
            ' Each Loaded property returns True without reading its backing m_Loaded flag, so a
            ' lazy-load guard such as If Not LoadedDataSources Then LoadDataSources() skips the
            ' load.
            Return True
        End Get
    End Property

    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property LoadedDataSources() As Boolean
        Get
            Return True
        End Get
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    <ComponentModel.Browsable(False)> _
    Public ReadOnly Property LoadedDataReports() As Boolean
        Get
            Return True
        End Get
    End Property

    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property LoadedDataExecutionPlans() As Boolean
        Get
            Return True
        End Get
    End Property

    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property LoadedDataOutputs() As Boolean
        Get
            Return True
        End Get
    End Property

    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property LoadedDataSchedules() As Boolean
        Get
            Return True
        End Get
    End Property

#End Region

#Region "FOLDERS: Initiated"

    ''' <summary>
    ''' The folder Loaded properties match the five per-kind folder flags, and each returns True.
    ''' </summary>
    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property LoadedDataCommandQueryFolders() As Boolean
        Get
            Return True
        End Get
    End Property

    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property LoadedDataSourceFolders() As Boolean
        Get
            Return True
        End Get
    End Property


    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property LoadedDataReportFolders() As Boolean
        Get
            Return True
        End Get
    End Property

    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property LoadedDataExecutionPlanFolders() As Boolean
        Get
            Return True
        End Get
    End Property

    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property LoadedDataOutputFolders() As Boolean
        Get
            Return True
        End Get
    End Property


#End Region

#Region "COUNTS"

    ''' <summary>
    ''' Total # of DataQueries in the store
    ''' </summary>
    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property DataQueryCount() As Integer
        Get
            ' Every count property returns 0 whatever the collections hold, so a loop For i = 0 To
            ' DataQueryCount - 1 runs from 0 to -1 and does no passes.
            Return 0
        End Get
    End Property

    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property DataSourceCount() As Integer
        Get
            Return 0
        End Get
    End Property

    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property DataReportCount() As Integer
        Get
            Return 0
        End Get
    End Property

    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property DataExecutionPlansCount() As Integer
        Get
            Return 0
        End Get
    End Property

    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property DataOutputCount() As Integer
        Get
            Return 0
        End Get
    End Property


#End Region


#Region "PROPERTIES: Data Primitives"

    ''' <summary>
    ''' XmlArray and XmlArrayItem give the XML shape
    ''' &lt;DataCommandQueries&gt;&lt;DataCommandQuery/&gt;…&lt;/DataCommandQueries&gt; inside
    ''' &lt;DataStore&gt;. Because the getter returns Nothing, XmlSerializer writes no element for
    ''' it, and the setter discards what deserialization assigns.
    ''' </summary>
    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlArray("DataCommandQueries")> _
    <System.Xml.Serialization.XmlArrayItem("DataCommandQuery", GetType(DataCommandQuery))> _
    Public Property DataCommandQueries() As DataCommandQueries
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataCommandQueries)
        End Set
    End Property

    ''' <summary>
    ''' The element names here, DataSourceConnections and DataSourceConnection, differ from the
    ''' property name DataSources, so the XML and the code use different names for one collection.
    ''' </summary>
    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlArray("DataSourceConnections")> _
    <System.Xml.Serialization.XmlArrayItem("DataSourceConnection", GetType(DataSourceConnection))> _
    Public Property DataSources() As DataSourceConnections
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataSourceConnections)
        End Set
    End Property

    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlArray("DataReports")> _
    <System.Xml.Serialization.XmlArrayItem("DataReport", GetType(DataReport))> _
    Public Property DataReports() As DataReports
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataReports)
        End Set
    End Property

    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlArray("DataExecutionPlans")> _
    <System.Xml.Serialization.XmlArrayItem("DataExecutionPlan", GetType(DataExecutionPlan))> _
    Public Property DataExecutionPlans() As DataExecutionPlans
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataExecutionPlans)
        End Set
    End Property

    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlArray("DataOutputs")> _
    <System.Xml.Serialization.XmlArrayItem("DataOutput", GetType(DataOutput))> _
    Public Property DataOutputs() As DataOutputs
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataOutputs)
        End Set
    End Property

    ''' <summary>
    ''' All five folder properties use DataTypes.DataFolder as the item type and differ only in
    ''' element names, so a document's folder kind is known from the enclosing element rather than
    ''' from the item type.
    ''' </summary>
    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlArray("DataQueryFolders")> _
    <System.Xml.Serialization.XmlArrayItem("DataQueryFolder", GetType(DataTypes.DataFolder))> _
    Public Property DataQueryFolders() As DataTypes.DataFolders
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataTypes.DataFolders)
        End Set
    End Property

    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlArray("DataSourceFolders")> _
    <System.Xml.Serialization.XmlArrayItem("DataSourceFolder", GetType(DataTypes.DataFolder))> _
    Public Property DataSourceFolders() As DataTypes.DataFolders
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataTypes.DataFolders)
        End Set
    End Property

    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlArray("DataReportFolders")> _
    <System.Xml.Serialization.XmlArrayItem("DataReportFolder", GetType(DataTypes.DataFolder))> _
    Public Property DataReportFolders() As DataTypes.DataFolders
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataTypes.DataFolders)
        End Set
    End Property

    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlArray("DataExecutionPlanFolders")> _
    <System.Xml.Serialization.XmlArrayItem("DataExecutionPlanFolder", GetType(DataTypes.DataFolder))> _
    Public Property DataExecutionPlanFolders() As DataTypes.DataFolders
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataTypes.DataFolders)
        End Set
    End Property

    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlArray("DataOutputFolders")> _
    <System.Xml.Serialization.XmlArrayItem("DataOutputFolder", GetType(DataTypes.DataFolder))> _
    Public Property DataOutputFolders() As DataTypes.DataFolders
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataTypes.DataFolders)
        End Set
    End Property

    ''' <summary>
    ''' Schedules use the same XmlArray pattern as the other collections, with DataSchedule items;
    ''' the getter returns Nothing, so no schedules are written.
    ''' </summary>
    <ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlArray("DataSchedules")> _
    <System.Xml.Serialization.XmlArrayItem("DataSchedule", GetType(DataTypes.DataSchedule))> _
    Public Property DataSchedules() As DataTypes.DataSchedules
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataTypes.DataSchedules)
        End Set
    End Property

#End Region

End Class
End Namespace
