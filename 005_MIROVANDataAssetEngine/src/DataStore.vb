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
    ''' XmlSerializer needs a public parameterless constructor to rebuild a DataStore under the
    ''' DataStore root element, so this must stay public and take no arguments.
    ''' </summary>
    Public Sub New()


    End Sub

#End Region

#Region "Classes and Enumerations"

#End Region

#Region "Members / Variables"

    Dim m_HasInitialized As Boolean
    Dim m_InitDataCommandQueries As Boolean
    Dim m_InitDataSources As Boolean
    Dim m_InitDataReports As Boolean
    Dim m_InitDataExecutionPlans As Boolean
    Dim m_InitDataOutputs As Boolean
    Dim m_InitDataSchedules As Boolean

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
    ''' <summary>
    ''' Public constants are copied into the assemblies that use them when those assemblies compile.
    ''' Changing any of these values does not reach callers until they are rebuilt.
    ''' </summary>
    Public Const DataSourceRootName As String = "Data Sources"
    Public Const DataReportRootName As String = "Data Reports"
    Public Const DataExecutionPlansRootName As String = "Data Execution Plans"
    Public Const DataOutputsRootName As String = "Data Outputs"
    Public Const DataFoldersRootName As String = "Data Folders"

    ''' <summary>
    ''' Callers compiled against this constant keep the old file name until they are recompiled, for
    ''' the same reason.
    ''' </summary>
    Public Const DefaultMDBStoreFileName As String = "MyQueries.mdb"

#End Region

#Region "Events"

    Public Event Loading(ByVal sender As Object, ByVal e As EventArgs)
    Public Event LoadProgress(ByVal sender As Object, ByVal e As LoadProgressEventArgs)

    ''' <summary>
    ''' The values are given explicitly, so reordering or inserting members leaves Embedded_Text at
    ''' 0 and Shared_File at 1.
    ''' </summary>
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

    End Sub

    Public Overridable Sub Initialize()

    End Sub

    Public Overridable Sub ClearFlags()

    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)


    End Sub

    Public Overridable Sub Clear()

    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Runtime state is hidden from property grids by Browsable(False) and kept out of the
    ''' serialized XML by XmlIgnore.
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property IsBusy As Boolean
        Get
            Return True
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property IsLoading As Boolean
        Get
            Return True
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property IsSaving As Boolean
        Get
            Return True
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataCommandQueries As Boolean
        Get
            Return True
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataSources As Boolean
        Get
            Return True
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataReports As Boolean
        Get
            Return True
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataExecutionPlans As Boolean
        Get
            Return True
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataOutputs As Boolean
        Get
            Return True
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataSchedules As Boolean
        Get
            Return True
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataCommandQueryFolders As Boolean
        Get
            Return True
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataSourceFolders As Boolean
        Get
            Return True
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataReportFolders As Boolean
        Get
            Return True
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataExecutionPlanFolders As Boolean
        Get
            Return True
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LoadedDataOutputFolders As Boolean
        Get
            Return True
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property DataQueryCount As Integer
        Get
            Return 0
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property DataSourceCount As Integer
        Get
            Return 0
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property DataReportCount As Integer
        Get
            Return 0
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property DataExecutionPlansCount As Integer
        Get
            Return 0
        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property DataOutputCount As Integer
        Get
            Return 0
        End Get
    End Property

    Public Function HasChanged() As Boolean

        Return True
    End Function

    ''' <summary>
    ''' Returns list of data command queries stored in data store.
    ''' </summary>
    ''' <remarks></remarks>
    <Browsable(False), XmlArray("DataCommandQueries"), XmlArrayItem("DataCommandQuery", GetType(DataCommandQuery))> _
    Public Property DataCommandQueries As DataCommandQueries
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataCommandQueries)
        End Set
    End Property

    ''' <summary>
    ''' Returns list of data sources stored in this data store.
    ''' </summary>
    ''' <remarks></remarks>
    <Browsable(False), XmlArray("DataSourceConnections"), XmlArrayItem("DataSourceConnection", GetType(DataSourceConnection))> _
    Public Property DataSources As DataSourceConnections
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataSourceConnections)
        End Set
    End Property

    ''' <summary>
    ''' Returns list of data reports stored in this data store.
    ''' </summary>
    ''' <remarks></remarks>
    <Browsable(False), XmlArray("DataReports"), XmlArrayItem("DataReport", GetType(DataReport))> _
    Public Property DataReports As DataReports
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataReports)
        End Set
    End Property

    ''' <summary>
    ''' The XmlArray and XmlArrayItem names fix the layout of the stored XML. Changing them breaks
    ''' reading of XML already saved under the old names.
    ''' </summary>
    <Browsable(False), XmlArray("DataExecutionPlans"), XmlArrayItem("DataExecutionPlan", GetType(DataExecutionPlan))> _
    Public Property DataExecutionPlans As DataExecutionPlans
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataExecutionPlans)
        End Set
    End Property

    <Browsable(False), XmlArray("DataOutputs"), XmlArrayItem("DataOutput", GetType(DataOutput))> _
    Public Property DataOutputs As DataOutputs
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataOutputs)
        End Set
    End Property

    ''' <summary>
    ''' All five folder collections serialize the same DataFolder type. The element and array names
    ''' are all that keep query, source, report, plan and output folders apart in the XML. Renaming
    ''' any of them means XML written earlier no longer loads into that collection.
    ''' </summary>
    <Browsable(False), XmlArray("DataQueryFolders"), XmlArrayItem("DataQueryFolder", GetType(DataFolder))> _
    Public Property DataQueryFolders As DataFolders
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataFolders)
        End Set
    End Property

    <Browsable(False), XmlArray("DataSourceFolders"), XmlArrayItem("DataSourceFolder", GetType(DataFolder))> _
    Public Property DataSourceFolders As DataFolders
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataFolders)
        End Set
    End Property

    <Browsable(False), XmlArray("DataReportFolders"), XmlArrayItem("DataReportFolder", GetType(DataFolder))> _
    Public Property DataReportFolders As DataFolders
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataFolders)
        End Set
    End Property

    <Browsable(False), XmlArray("DataExecutionPlanFolders"), XmlArrayItem("DataExecutionPlanFolder", GetType(DataFolder))> _
    Public Property DataExecutionPlanFolders As DataFolders
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataFolders)
        End Set
    End Property

    <Browsable(False), XmlArray("DataOutputFolders"), XmlArrayItem("DataOutputFolder", GetType(DataFolder))> _
    Public Property DataOutputFolders As DataFolders
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataFolders)
        End Set
    End Property

    <Browsable(False), XmlArray("DataSchedules"), XmlArrayItem("DataSchedule", GetType(DataSchedule))> _
    Public Property DataSchedules As DataSchedules
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataSchedules)
        End Set
    End Property

#End Region

#Region "Methods"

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
    ''' The default is compiled into each caller. A caller that omits FoldersType loads query
    ''' folders, and changing the default here does not alter callers already built.
    ''' </summary>
    Public Function LoadDataFolders(Optional ByVal FoldersType As DataFolder.FolderTypes = DataFolder.FolderTypes.Data_Query_Folder) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' Saves the database as an external XML file. Not Supported,
    ''' </summary>
    ''' <param name="FilePath"></param>
    ''' <remarks></remarks>
    Public Sub SaveXML(ByVal FilePath As String)

    End Sub

    Public Sub Clean()


    End Sub

    Public Sub Save(Optional ByVal CreateBackup As Boolean = False)


    End Sub

    Public Function HasDataCommandQueriesChanged() As Boolean


        Return True
    End Function

    Public Function SaveDataCommandQueries(Optional ByVal CreateBackup As Boolean = False) As Boolean


        Return True
    End Function

    Public Function HasDataSourcesChanged() As Boolean


        Return True
    End Function

    Public Function SaveDataSources(Optional ByVal CreateBackup As Boolean = False) As Boolean


        Return True
    End Function

    Public Function HasDataReportsChanged() As Boolean


        Return True
    End Function

    Public Function HasDataOutputsChanged() As Boolean


        Return True
    End Function

    Public Function SaveDataReports(Optional ByVal CreateBackup As Boolean = False) As Boolean


        Return True
    End Function

    Public Function HasDataExecutionPlansChanged() As Boolean


        Return True
    End Function

    Public Function SaveDataExecutionPlans(Optional ByVal CreateBackup As Boolean = False) As Boolean


        Return True
    End Function

    Public Function SaveDataSchedules(Optional ByVal CreateBackup As Boolean = False) As Boolean


        Return True
    End Function

    Public Function SaveDataOutputs(Optional ByVal CreateBackup As Boolean = False) As Boolean


        Return True
    End Function

    Public Function HasDataFoldersChanged() As Boolean

        Return True
    End Function

    Public Function HasDataFoldersChanged(ByVal FolderType As DataFolder.FolderTypes) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' Omitting FolderType saves query folders only. As with LoadDataFolders, the default is fixed
    ''' in callers when they compile.
    ''' </summary>
    Public Function SaveDataFolders(Optional ByVal FolderType As DataFolder.FolderTypes = DataFolder.FolderTypes.Data_Query_Folder, Optional ByVal CreateBackup As Boolean = False) As Boolean


        Return True
    End Function

    Public Function HasDataSchedulesChanged() As Boolean


        Return True
    End Function

    Public Function GetActiveSchedulesCount() As Integer


        Return 0
    End Function

    Public Function DeleteDataCommandQuery(ByVal DataCommandQueryName As String) As Boolean


        Return True
    End Function

    Public Function DeleteDataSource(ByVal DataSourceName As String) As Boolean


        Return True
    End Function

    Public Function DeleteDataReport(ByVal ReportName As String) As Boolean


        Return True
    End Function

    Public Function DeleteDataExecutionPlan(ByVal ExecutionPlanName As String) As Boolean


        Return True
    End Function

    Public Function DeleteDataOutput(ByVal DataOutputName As String) As Boolean


        Return True
    End Function

    Public Function DeleteDataSchedule(ByVal DataScheduleName As String) As Boolean


        Return True
    End Function

    Public Function GetDataName() As String

        Return Nothing
    End Function

    Public Function GetDataServerName() As String

        Return Nothing
    End Function

    ''' <summary>
    ''' This DataType is the DataConnect enum, not the DataEngine one used by Open, so the two
    ''' values are not interchangeable between the methods.
    ''' </summary>
    Public Function GetReportDataXML(Optional ByVal ReportName As String = "", Optional ByVal DataType As Global.MIROVAN.DataConnect.Core.DataSourceTypes = 0) As String

        Return Nothing
    End Function

    Public Shared Function GetAppCount() As Integer

        Return 0
    End Function

    Public Shared Function HasAppInstance() As Boolean

        Return True
    End Function

    ''' <summary>
    ''' Runs once per AppDomain, before the first use of any member of DataStore. If the licence
    ''' check throws, the exception surfaces as a TypeInitializationException, and every later use
    ''' of the type in that AppDomain fails the same way, even after a licence is installed.
    ''' </summary>
    Shared Sub New()
        ' The licence provider named in the class's LicenseProvider attribute decides here whether
        ' the type may be used. Without this call the attribute alone checks nothing.
        LicenseManager.Validate(GetType(DataStore))
    End Sub

#End Region

End Class
