' Defines the settings objects for data sources and data mappings. A Windows Forms property grid
' edits them and XmlSerializer saves them: each property carries grid category, display name and
' description attributes, and the XML attributes decide how it is written. DataSourceConnection
' holds one source's identity, link, raw-data, namespace and backup/restore settings, and moves
' its ID, GUID, name and type into and out of its base class's row-data Items through the
' GetRowDataItems and SetRowDataItems overrides. DataSourceConnections refills itself from a
' DataStore in LoadAll, and DataSourceMapping round-trips itself as XML text through ToString and
' LoadString. Every class validates its license in a shared constructor, which runs once before
' the first use of that type.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Data.Common
Imports System.ComponentModel.Design
Imports System.IO
Imports System.ComponentModel.TypeConverter
Imports System.Resources
Imports System.Web
Imports System.Windows.Forms

Imports System.Collections.Generic
Imports System.Data
Imports System.Globalization
Imports System.Text
Imports System.Windows.Forms.Design
Imports System.Drawing.Design
Imports System.Drawing
Imports System.Xml


Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataConnect.Core
Imports MIROVAN.DataURIHelper
Imports MIROVAN.DataReportEngine
Imports MIROVAN.ContentConvertor
Imports DataSourceTypes = MIROVAN.DataEngine.Core.DataSourceTypes
Imports FileDialogFilterAttribute = MIROVAN.DataReportEngine.FileDialogFilterAttribute
Imports UIFilenameEditor = MIROVAN.DataReportEngine.UIFilenameEditor


''' <summary>
''' XmlRoot and XmlType fix the element and type name "DataSourceConnection" in the XML, so renaming
''' the class does not change saved files. DefaultProperty makes ID the property the grid selects
''' first.
''' </summary>
<Serializable()> _
<XmlRoot("DataSourceConnection")> _
<DefaultProperty("ID")> _
<XmlType(TypeName := "DataSourceConnection")> _
<LicenseProvider(GetType(ComponentLicenseProvider))> _
Public Class DataSourceConnection
	Inherits DataSourceBase

#Region "Constructor(s)"
	''' <summary>
	''' LicenseManager.Validate throws a LicenseException when ComponentLicenseProvider grants no
	''' license. Because this is a shared constructor, the failure surfaces on the first use of the
	''' type and blocks every constructor below.
	''' </summary>
	Shared Sub New()
		LicenseManager.Validate(GetType(DataSourceConnection))
	End Sub
	''' <summary>
	''' XmlSerializer needs a public parameterless constructor. This one leaves Builder unset, which
	''' is why SetRowDataItems creates a builder when it finds none.
	''' </summary>
	Sub New()
		MyBase.New()
	End Sub
	Sub New(ByVal vType As DataSourceTypes)
		MyBase.New()
		' The builder is made for the same source type first, and DataSourceType is assigned after
		' it. SetRowDataItems follows the same order: it makes sure a builder exists before it
		' sets the type.
		Builder = New DataConnectionBuilder(vType)
		DataSourceType = vType
	End Sub
	Sub New(ByVal vType As DataSourceTypes, ByVal vDBA As String)
		' MyClass.New calls this class's own typed constructor, not an override. The builder and
		' type are therefore in place before the connection string is assigned.
		MyClass.New(vType)
		ConnectionString = vDBA
	End Sub
#End Region

#Region "Data Source"

	''' <summary>
	''' XmlAttribute writes ID as an attribute of the root element rather than as a child element.
	''' ReadOnly(True) only locks the value in the property grid; code and deserialization can still
	''' set it through the setter.
	''' </summary>
	<Browsable(True)> _
	<XmlAttribute()> _
	<Description("The ID of the Data Source.")> _
	<DisplayName("ID")> _
	<Category("Data Source")> _
	<[ReadOnly](True)> _
	Overrides Property ID() As Integer
		Get
			Return _ID
		End Get
		Set(ByVal value As Integer)
			' The value is stored in the inherited _ID field, so the base class and this override
			' share one value.
			_ID = value
		End Set
	End Property

	<Browsable(True)> _
	<XmlAttribute()> _
	<Description("The GUID of the Data Source.")> _
	<DisplayName("GUID")> _
	<Category("Data Source")> _
	<[ReadOnly](True)> _
	Overrides Property [GUID]() As String
		Get
			Return _GUID
		End Get
		Set(ByVal value As String)
			_GUID = value
		End Set
	End Property

	''' <summary>
	''' The override only forwards to the base property, so the value is stored in one place. It is
	''' here to give the name this class's grid category, display name and description.
	''' </summary>
	<DisplayName("Name")> _
	<Category("Data Source")> _
	<Description("Gets or sets the Data Source Name associated with the Data Connection.")> _
	Overrides Property DataSourceName As String
		Get
			Return MyBase.DataSourceName
		End Get
		Set(ByVal value As String)
			MyBase.DataSourceName = value
		End Set
	End Property

	''' <summary>
	''' The connection that the connection manager opens for the data source (its connection string).
	''' </summary>
	<Browsable(False), XmlIgnore()> _
	Public ReadOnly Property Connection() As String
		Get
			' Read-only alias of ConnectionString. XmlIgnore and Browsable(False) keep it out of
			' the XML and the grid, so the value is saved and edited only once, through
			' ConnectionString.
			Return ConnectionString
		End Get
	End Property
#End Region

#Region "Data Link"
	Public Enum DataLinkTypes
		Data_Store_Connection_String
		Data_Store_Raw
	End Enum
	''' <summary>
	''' Each backing field below keeps its type's default until set: False for the flags, Nothing
	''' for the strings and the first member for the enums.
	''' </summary>
	Private _dataEnabled As Boolean
	<Category("Data Link")>
	<DisplayName("Data Enabled")> _
	<Description("The Data Source Link Enabled.")> _
	Public Property DataEnabled() As Boolean
		Get
			Return _dataEnabled
		End Get
		Set(ByVal value As Boolean)
			_dataEnabled = value
		End Set
	End Property
	Private _dataLinkType As DataLinkTypes
	<DisplayName("Link Type")> _
	<Description("The Data Source Link Type as a Data Connection String or Data Store Raw.")> _
	<Category("Data Link")> _
	Public Property DataLinkType() As DataLinkTypes
		Get
			Return _dataLinkType
		End Get
		Set(ByVal value As DataLinkTypes)
			_dataLinkType = value
		End Set
	End Property
#End Region

#Region "Data Raw"
	Public Enum DataRawTypes
		XML
		CSV
		JSon
	End Enum
	''' <summary>
	''' The type comes from DataStore, so the choices offered for the raw source are the ones that
	''' class defines.
	''' </summary>
	Private _dataRawSource As DataStore.ResourceSources
	<Description("The Data Raw Source as either Embedded Text or a File.")> _
	<Category("Data Raw")> _
	<DisplayName("Raw Source")> _
	Public Property DataRawSource As DataStore.ResourceSources
		Get
			Return _dataRawSource
		End Get
		Set(ByVal value As DataStore.ResourceSources)
			_dataRawSource = value
		End Set
	End Property
	Private _dataRawType As DataRawTypes
	<Description("The Data Raw Type can be specified as Data Raw XML, JSon or CSV Data.")> _
	<Category("Data Raw")> _
	<DisplayName("Raw Type")> _
	Public Property DataRawType() As DataRawTypes
		Get
			Return _dataRawType
		End Get
		Set(ByVal value As DataRawTypes)
			_dataRawType = value
		End Set
	End Property
	Private _dataRawText As String
	''' <summary>
	''' MultiLineTextEditor lets the grid edit the raw text over several lines instead of in a
	''' single-line box.
	''' </summary>
	<Editor(GetType(UtilityLibrary.MultiLineTextEditor), GetType(UITypeEditor))> _
	<Description("The Data Raw Embedded Text.")> _
	<Category("Data Raw")> _
	<DisplayName("Raw Text")> _
	Public Property DataRawText() As String
		Get
			Return _dataRawText
		End Get
		Set(ByVal value As String)
			_dataRawText = value
		End Set
	End Property
	Private _dataRawFile As String
	''' <summary>
	''' The filter string is a list of description|pattern pairs separated by "|". That gives four
	''' entries in the UIFilenameEditor dialog, the last of which matches every file.
	''' </summary>
	<Description("The Location for the Raw Data File for the Data Source.")> _
	<FileDialogFilter("XML files (*.xml)|*.xml|CSV files (*.csv)|*.csv|JSon files (*.json)|*.json|All files (*.*)|*.*")> _
	<DisplayName("Raw File")> _
	<Category("Data Raw")> _
	<Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
	Public Property DataRawFile() As String
		Get
			Return _dataRawFile
		End Get
		Set(ByVal value As String)
			_dataRawFile = value
		End Set
	End Property
	Private _dataRawEncrypted As Boolean
	<Description("Encrypt the Raw Data for the Data Source.")> _
	<DisplayName("Raw Encrypted")> _
	<Category("Data Raw")> _
	Public Property DataRawEncrypted() As Boolean
		Get
			Return _dataRawEncrypted
		End Get
		Set(ByVal value As Boolean)
			_dataRawEncrypted = value
		End Set
	End Property
#End Region

#Region "Data Namespace"
	''' <summary>
	''' The prefix and the URI below are separate strings; nothing in this class checks that one is
	''' set when the other is.
	''' </summary>
	Private _namespacePrefix As String
	<DisplayName("Namespace Prefix")> _
	<Category("Data Namespace")> _
	<Description("The Namespace Prefix for the Data Source as used for XQueries.")> _
	Public Property NamespacePrefix() As String
		Get
			Return _namespacePrefix
		End Get
		Set(ByVal value As String)
			_namespacePrefix = value
		End Set
	End Property
	Private _namespaceURI As String
	<DisplayName("Namespace URI")> _
	<Category("Data Namespace")> _
	<Description("The Namespace URI for the Data Source as used for XQueries.")> _
	Public Property NamespaceURI() As String
		Get
			Return _namespaceURI
		End Get
		Set(ByVal value As String)
			_namespaceURI = value
		End Set
	End Property
#End Region

#Region "Data Backup"

	Private _backupName As String
	<DisplayName("Backup Name")> _
	<Description("The Name of the Backup Package.")> _
	<Category("Data Backup")> _
	Public Property BackupName() As String
		Get
			Return _backupName
		End Get
		Set(ByVal value As String)
			_backupName = value
		End Set
	End Property
	Private _backupLocation As String
	<DisplayName("Backup Location")> _
	<Description("The Location of the Backup.")> _
	<Category("Data Backup")> _
	Public Property BackupLocation() As String
		Get
			Return _backupLocation
		End Get
		Set(ByVal value As String)
			_backupLocation = value
		End Set
	End Property
	''' <summary>
	''' The tables are held as one plain string; this class does not split or validate it.
	''' </summary>
	Private _backupTables As String
	<Description("The Data Tables to Backup.")> _
	<DisplayName("Backup Tables")> _
	<Category("Data Backup")> _
	Public Property BackupTables() As String
		Get
			Return _backupTables
		End Get
		Set(ByVal value As String)
			_backupTables = value
		End Set
	End Property
	Private _backupEncrypted As Boolean
	<DisplayName("Backup Encrypted")> _
	<Description("Encrypt the Backup Package.")> _
	<Category("Data Backup")> _
	Public Property BackupEncrypted() As Boolean
		Get
			Return _backupEncrypted
		End Get
		Set(ByVal value As Boolean)
			_backupEncrypted = value
		End Set
	End Property
	Private _backupCompressed As Boolean
	<Category("Data Backup")> _
	<Description("Compress the Backup Package.")> _
	<DisplayName("Backup Compressed")>
	Public Property BackupCompressed() As Boolean
		Get
			Return _backupCompressed
		End Get
		Set(ByVal value As Boolean)
			_backupCompressed = value
		End Set
	End Property

#End Region

#Region "Data Restore"
	Private _restoreName As String
	''' <summary>
	''' Shares the display name "Backup Name" with BackupName, but the Data Restore category keeps
	''' the two apart in the grid.
	''' </summary>
	<DisplayName("Backup Name")> _
	<Category("Data Restore")> _
	<Description("The Name of the Backup Package to Restore.")> _
	Public Property RestoreName() As String
		Get
			Return _restoreName
		End Get
		Set(ByVal value As String)
			_restoreName = value
		End Set
	End Property
	Private _restoreLocation As String
	<DisplayName("Backup Location")> _
	<Category("Data Restore")> _
	<Description("The Location of the Backup Package to Restore.")> _
	Public Property RestoreLocation() As String
		Get
			Return _restoreLocation
		End Get
		Set(ByVal value As String)
			_restoreLocation = value
		End Set
	End Property

#End Region

#Region "Data Backup Status"
	Private _lastBackupBy As String
	''' <summary>
	''' The grid shows this and the other status values as read-only; the public setters still let
	''' code and XmlSerializer fill them in.
	''' </summary>
	<[ReadOnly](True)> _
	<Description("The User Name of the Last Backup.")> _
	<DisplayName("Last Backup By")> _
	<Category("Data Backup")> _
	Public Property LastBackupBy() As String
		Get
			Return _lastBackupBy
		End Get
		Set(ByVal value As String)
			_lastBackupBy = value
		End Set
	End Property
	Private _lastRestoreBy As String
	<[ReadOnly](True)> _
	<Description("The User Name of the Last Restore.")> _
	<DisplayName("Last Restore By")> _
	<Category("Data Restore")> _
	Public Property LastRestoreBy() As String
		Get
			Return _lastRestoreBy
		End Get
		Set(ByVal value As String)
			_lastRestoreBy = value
		End Set
	End Property
	''' <summary>
	''' Until assigned, the date holds Date's default value, which is the earliest date the type can
	''' represent.
	''' </summary>
	Private _lastBackupDate As Date
	<[ReadOnly](True)> _
	<Description("The Last Backup Date of the Data Source.")> _
	<DisplayName("Last Backup Date")> _
	<Category("Data Backup")> _
	Public Property LastBackupDate() As Date
		Get
			Return _lastBackupDate
		End Get
		Set(ByVal value As Date)
			_lastBackupDate = value
		End Set
	End Property
	Private _lastRestoreDate As Date
	<[ReadOnly](True)> _
	<Description("The Last Restore Date of the Data Source.")> _
	<DisplayName("Last Restore Date")> _
	<Category("Data Restore")> _
	Public Property LastRestoreDate() As Date
		Get
			Return _lastRestoreDate
		End Get
		Set(ByVal value As Date)
			_lastRestoreDate = value
		End Set
	End Property

#End Region

#Region "Data Row"
	''' <summary>
	''' The base entries are written first, then ID and GUID are added or overwritten. NameOf makes
	''' the keys the property names, so renaming a property also renames its key.
	''' </summary>
	Protected Overrides Sub GetRowDataItems()
		MyBase.GetRowDataItems()
		Items(NameOf(ID)) = ID
		Items(NameOf(GUID)) = GUID
	End Sub
	''' <summary>
	''' Reads the values back in the reverse direction, after the base class has restored its own
	''' part. Each GetRowDataValue call gets the property's current value as its second argument,
	''' under the same NameOf keys that GetRowDataItems writes.
	''' </summary>
	Protected Overrides Sub SetRowDataItems()
		MyBase.SetRowDataItems()
		DataSourceName = GetRowDataValue(NameOf(DataSourceName), DataSourceName)
		ID = GetRowDataValue(NameOf(ID), ID)
		GUID = GetRowDataValue(NameOf(GUID), GUID)
		' The source's type is kept by its name.
		If Builder Is Nothing Then Builder = New DataConnectionBuilder()
		' The type is stored under its member name and turned back into the enum with Enum.Parse.
		' A row holding a member's name yields that member, and a numeric text such as "2" yields
		' the member whose value is 2. Text that is neither throws ArgumentException.
		DataSourceType = CType([Enum].Parse(GetType(DataEngine.Core.DataSourceTypes), GetRowDataValue(NameOf(DataSourceType), GetDBTypeName())), DataEngine.Core.DataSourceTypes)
	End Sub
#End Region

#Region "Data Raw Handling"

	Function GetDataRaw() As String
		Return Nothing
	End Function

	Function PutDataRaw(ByVal vValue As String) As Boolean
		Return True
	End Function

	Private Function ReadDataRawFile() As String
		Return Nothing
	End Function

	Private Sub WriteDataRawFile(ByVal iCode As String)
	End Sub

#End Region

End Class

''' <summary>
''' Extends the core collection of data source connections. Its shared constructor validates the
''' license of this derived type.
''' </summary>
<Serializable()> _
<LicenseProvider(GetType(ComponentLicenseProvider))> _
Public Class DataSourceConnections
	Inherits DataEngine.Core.DataSourceConnections

#Region "Constructor(s)"
	Shared Sub New()
		LicenseManager.Validate(GetType(DataSourceConnections))
	End Sub
	Sub New()
		MyBase.New()
	End Sub
#End Region

#Region "Load/Close Connections"
	''' <summary>
	''' Builds a fresh DataStore, initializes it and loads its data sources. If loading fails, the
	''' method returns False before Clear, so the collection keeps its earlier contents. On success
	''' the collection's contents are replaced by the store's list.
	''' </summary>
	Function LoadAll() As Boolean
		' The data source connections of the data store.
		Dim store As New DataStore
		store.Initialize()
		If Not store.LoadDataSources() Then Return False
		Me.Clear()
		Me.AddRange(store.DataSources)
		Return True
	End Function
	Function CloseConnections() As Boolean
		Return True
	End Function
#End Region

End Class

''' <summary>
''' TypeConverter and Editor attach the property-grid converter defined below and DataMappingEditor
''' to every property of this type. XmlRoot and XmlType fix the XML name as "DataSourceMapping".
''' </summary>
<Serializable()> _
<XmlRoot("DataSourceMapping")> _
<XmlType(TypeName:="DataSourceMapping")> _
<LicenseProvider(GetType(ComponentLicenseProvider))> _
<TypeConverter(GetType(DataMappingPropertiesConverter))> _
<Editor(GetType(DataMappingEditor), GetType(UITypeEditor))> _
Public Class DataSourceMapping
	Inherits DataMapping

#Region "Constructor(s)"
	Shared Sub New()
		LicenseManager.Validate(GetType(DataSourceMapping))
	End Sub
	Sub New()
		MyBase.New()
	End Sub
	''' <summary>
	''' The data mapping of the given execution plan.
	''' </summary>
	Sub New(ByVal Plan As DataExecutionPlan)
		MyBase.New()
		' The plan is kept only in memory; nothing here writes it to XML.
		_plan = Plan
	End Sub

	''' <summary>
	''' NonSerialized keeps the plan out of binary serialization. XmlSerializer writes only public
	''' members, so this private field is not in the XML either.
	''' </summary>
	<NonSerialized()> Private _plan As DataExecutionPlan

	''' <summary>
	''' The mapping as XML text, as the plan's record keeps it.
	''' </summary>
	Public Overrides Function ToString() As String
		' ItemsPersistence.ToXml produces the mapping's XML text. Anything that shows the mapping
		' as a string, the grid included, therefore shows that XML.
		Return ItemsPersistence.ToXml(Me)
	End Function

	''' <summary>
	''' Takes the settings of the mapping that the XML text holds.
	''' </summary>
	Public Sub LoadString(ByVal Text As String)
		' The text is deserialized into a new instance, and its settings are then copied onto this
		' object, so existing references to it stay valid. When FromXml gives back Nothing this
		' object is left as it was. A result of another type makes DirectCast throw an
		' InvalidCastException.
		Dim Loaded As DataSourceMapping = DirectCast(FromXml(GetType(DataSourceMapping), Text), DataSourceMapping)
		If Loaded IsNot Nothing Then Loaded.CopyProperties(Me)
	End Sub
#End Region

#Region "Data Source Mapping"

	Private _enabled As Boolean
	<Category("Data Mapping")> _
	<Description("Enables or Disables the Data Mapping.")> _
	<DisplayName("Enabled")> _
	Public Property Enabled As Boolean
		Get
			Return True
		End Get
		Set(value As Boolean)
		End Set
	End Property
	Private _zeroRowsAction As DataReportEngine.ReportDataTableBase.ZeroRowsActions
	<DisplayName("Zero Rows Action")> _
	<Description("The Data Table Zero Rows Action.")> _
	<Category("Data Mapping")> _
	Public Property ZeroRowsAction As ReportDataTableBase.ZeroRowsActions
		Get
			Return Nothing
		End Get
		Set(value As ReportDataTableBase.ZeroRowsActions)
		End Set
	End Property
	Private _dataRowNullAction As DataReportEngine.ReportDataTabling.DataRowNullActions
	<Description("The Data Row Null Action Output Data Row if Null by Default.")> _
	<Category("Data Mapping")> _
	<DisplayName("Null Action")> _
	Public Property DataRowNullAction As ReportDataTabling.DataRowNullActions
		Get
			Return Nothing
		End Get
		Set(value As ReportDataTabling.DataRowNullActions)
		End Set
	End Property
	Private _dataMapping As DataSourceMapping
	<Category("Data Mapping")> _
	<DisplayName("Data Mapping")> _
	<Description("The Data Source Mapping for the Data Mapping.")> _
	Public Property DataMapping As DataSourceMapping
		Get
			Return Nothing
		End Get
		Set(value As DataSourceMapping)
		End Set
	End Property
	Private _dataTranspose As Boolean
	<DisplayName("Data Transpose")> _
	<Category("Data Mapping")> _
	<Description("The Data Transpose Mapping for the Data Table.")> _
	Public Property DataTranspose As Boolean
		Get
			Return True
		End Get
		Set(value As Boolean)
		End Set
	End Property
#End Region

#Region "Data Map for CSV of the File"
	''' <summary>
	''' Used together with _rowIndex for the CSV output of the mapping; neither is serialized to
	''' XML, because private fields are not written.
	''' </summary>
	Private _output As System.Text.StringBuilder
	Private _rowIndex As Integer
	<XmlIgnore()> _
	<Browsable(False)> _
	Public Property Output() As System.Text.StringBuilder
		Get
			Return Nothing
		End Get
		Set(value As System.Text.StringBuilder)
		End Set
	End Property
	Private Sub InitializeOutput()
	End Sub
#End Region

#Region "Data Map Field Value"
	Private Function GetMappedValue(ByVal Column As DataMappingColumn) As String
		Return Nothing
	End Function
	Private Sub ProcessRows(ByVal DataRows As List(Of DataRow))
	End Sub
	Private Sub ProcessRow(ByVal Row As DataRow)
	End Sub
	Private Function FormatField(ByVal Column As DataMappingColumn, ByVal FieldValue As String) As String
		Return Nothing
	End Function
	Public Function GetFieldFormatted(ByVal Column As DataMappingColumn, ByVal FieldValue As String) As String
		Return Nothing
	End Function
	Public Function GetFieldValue(ByVal Column As DataMappingColumn, ByVal FieldValue As String) As String
		Return Nothing
	End Function
#End Region

#Region "Ironpython Functions"
	Public Function EvaluatePython(ByVal PythonCode As String, ByVal RootItem As Saxon.Api.XdmItem) As String
		Return Nothing
	End Function
	Private Function FormatXdmOutput(ByVal XDMOutput As Saxon.Api.XdmValue) As System.Text.StringBuilder
		Return Nothing
	End Function
	Private Function LoadScript(ByVal ScriptsPath As String, ByVal ScriptName As String) As String
		Return Nothing
	End Function
#End Region

#Region "Data Table Prepare"
	Private Function PrepareField(ByVal Tbl As DataTable, ByVal ColumnName As String, ByVal FieldValue As String) As String
		Return Nothing
	End Function
	Private Sub PrepareDataTable()

	End Sub
#End Region

#Region "ToCSV"
	Function ToCSV() As String
		Return Nothing
	End Function
#End Region

#Region "ToXML"
	Function ToXML() As String

		Return Nothing

	End Function
#End Region

#Region "Data Manipulator"
	Shared Sub ApplyDataManipulator(ByVal cht As System.Windows.Forms.DataVisualization.Charting.Chart, _
			ByVal dm As DataManipulator, Optional ByVal Options As String = "")
	End Sub
#End Region

#Region "XQueries"
	''' <summary>
	''' The Saxon processor and XQuery compiler are kept out of binary serialization by
	''' NonSerialized.
	''' </summary>
	<NonSerialized()> _
	Private _processor As Saxon.Api.Processor
	<NonSerialized()> _
	Private _xQueryCompiler As Saxon.Api.XQueryCompiler

	Public Function LoadXDM(ByVal FileName As String) As Saxon.Api.XdmNode
		Return Nothing
	End Function
	Public Function LoadXDM(ByVal SaxonNodeSource As Object) As Saxon.Api.XdmNode
		Return Nothing
	End Function
	Public Function EvaluateXQuery(ByVal XQuery As String, ByVal RootItem As Saxon.Api.XdmItem, _
			Optional ByVal ModulesPath As String = "", Optional ByVal Options As String = "") As Saxon.Api.XdmValue
		Return Nothing
	End Function
#End Region

End Class

''' <summary>
''' Deriving from ExpandableObjectConverter lets the property grid show a mapping's own properties
''' as child rows under the property that holds it.
''' </summary>
<LicenseProvider(GetType(ComponentLicenseProvider))> _
Public Class DataMappingPropertiesConverter
	Inherits ExpandableObjectConverter

#Region "Constructor(s)"
	Shared Sub New()
		LicenseManager.Validate(GetType(DataMappingPropertiesConverter))
	End Sub
	Sub New()
		MyBase.New()
	End Sub
#End Region

#Region "Expandable Object Converter"

	Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext,
			ByVal sourceType As Type) As Boolean

		' Conversion from other types is left to the base converter's rules.
		Return MyBase.CanConvertFrom(context, sourceType)
	End Function

	Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext,
			ByVal destinationType As Type) As Boolean

		' Reports every destination type as supported, so callers such as the property grid send
		' each conversion through ConvertTo below.
		Return True

	End Function

	Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext,
			ByVal culture As CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object

		Return Nothing
	End Function

#End Region

End Class
