' DataFolder holds one folder record for the engine: an ID and GUID kept by EngineDataClassBase
' and shown read-only in the property grid, a folder kind, a parent link made of GUID, index and
' level, and descriptive and audit properties. DataFolders is a typed collection of these records
' built on EngineDataCollectionBase(Of DataFolder). Each class checks its license once per type in
' its shared constructor, so a failed check blocks all use of that type.
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.UtilityLibrary
Imports System

Imports System.Xml
Imports System.Xml.Serialization

Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Web

Imports System.Drawing
Imports System.Windows.Forms


Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.Drawing.Design


<Serializable()> <LicenseProvider(GetType(MIROVAN_LicenseProvider))> <DefaultProperty("ID")> Public Class DataFolder

    Inherits EngineDataClassBase

#Region " Constructor "
    Public Sub New()

        MyBase.New()
    End Sub

    Shared Sub New()
        ' LicenseManager.Validate asks the provider named in the LicenseProvider attribute for a
        ' license and throws LicenseException when none is granted. Because this runs in the
        ' shared constructor, the first use of DataFolder then fails with
        ' TypeInitializationException.
        LicenseManager.Validate(GetType(DataFolder))
    End Sub
#End Region

#Region "Enumerations"

    ''' <summary>
    ''' Every member has an explicit value from 0 to 4. Data_Query_Folder is 0, so an unassigned
    ''' _FolderType reads as Data_Query_Folder, and that is also the default filter of the
    ''' folder-selection methods.
    ''' </summary>
    Public Enum FolderTypes As Integer
        Data_Query_Folder = 0
        Data_Source_Folder = 1
        Data_Report_Folder = 2
        Data_Execution_Plan_Folder = 3
        Data_Output_Folder = 4
    End Enum
#End Region

#Region "Explicit Data Folder Variables"
    ''' <summary>
    ''' These parent-link fields are never initialized here, so a new folder has ParentGUID Nothing
    ''' and ParentIndex and ParentLevel 0 until a caller sets them.
    ''' </summary>
    Private _ParentGUID As String
    Private _ParentIndex As Integer
    Private _ParentLevel As Integer
    Private _FolderType As FolderTypes
#End Region

#Region "Properties"


    ''' <summary>
    ''' Shadows means a call made through an EngineDataClassBase reference does not reach this
    ''' property. Browsable(False) keeps these parent and type fields out of the property grid.
    ''' </summary>
    <Browsable(False)> _
    Public Shadows Property ParentGUID() As String
        Get
            Return _ParentGUID
        End Get
        Set(ByVal value As String)
            _ParentGUID = value
        End Set
    End Property

    <Browsable(False)> _
    Public Shadows Property ParentIndex() As Integer
        Get
            Return _ParentIndex
        End Get
        Set(ByVal value As Integer)

            _ParentIndex = value


        End Set

    End Property

    <Browsable(False)> _
    Public Shadows Property ParentLevel() As Integer
        Get
            Return _ParentLevel
        End Get
        Set(ByVal value As Integer)

            _ParentLevel = value

        End Set
    End Property

    <Browsable(False)> _
    Public Shadows Property FolderType() As FolderTypes
        Get
            Return _FolderType
        End Get
        Set(ByVal Value As FolderTypes)
            _FolderType = Value
        End Set
    End Property

#Region "Data Folder Exposed Properties"
    ''' <summary>
    ''' ID and GUID only pass through to MyBase, so the value is stored once, in the base class.
    ''' ReadOnly(True) stops editing in the property grid but not assignment from code. XmlAttribute
    ''' makes XmlSerializer write the value as an attribute rather than a child element.
    ''' </summary>
    <Browsable(True), [ReadOnly](True), _
    Category("Data Folder"), _
    Description("The ID of the Data Folder."), _
    DisplayName("ID"), XmlAttribute()> _
    Public Overrides Property ID() As Integer
        Get
            Return MyBase.ID
        End Get
        Set(ByVal value As Integer)
            MyBase.ID = value
        End Set
    End Property

    <Browsable(True), [ReadOnly](True), _
    Category("Data Folder"), _
    Description("The GUID of the Data Folder."), _
    DisplayName("GUID"), XmlAttribute()> _
    Public Overrides Property GUID() As String
        Get
            Return MyBase.GUID
        End Get
        Set(ByVal value As String)
            MyBase.GUID = value
        End Set
    End Property


    ''' <summary>
    ''' These are auto-implemented properties with no checks, so any string, including Nothing, is
    ''' accepted. Category and DisplayName only group and label them in the property grid.
    ''' </summary>
    <Category("Data Folder"), _
    Description("The Name of the Data Folder."), _
    DisplayName("Name")> _
    Public Property FolderName() As String

    <Category("Data Folder"), _
    Description("The Description of the Data Folder."), _
    DisplayName("Description"), MaxLength(255), _
    Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
    Public Property Description() As String

    <Category("Data Folder"), _
    Description("The Reference for the Data Folder.")> _
    Public Property Reference() As String

    <Category("Data Folder"), _
    Description("Gets or sets the option to Hide the Data Folder from the User View."), DisplayName("Is Hidden")> _
    Public Property IsHidden() As Boolean

    <Category("Data Folder"), _
    Description("The Notes for the Data Folder."), _
    DisplayName("Notes"), _
    Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
    Public Property Notes() As String

    ''' <summary>
    ''' The audit names and dates are read-only only in the grid. Code still assigns them freely.
    ''' </summary>
    <Category("User Names"), _
    Description("The User Name of the Creator."), _
    [ReadOnly](True), DisplayName("Created By")> _
    Public Property CreatedBy() As String

    <Category("User Names"), _
    Description("The User Name of the Modifier.") _
     , [ReadOnly](True), DisplayName("Modified By")> _
    Public Property ModifiedBy() As String

    ''' <summary>
    ''' Until assigned, CreatedDate and ModifiedDate hold DateTime.MinValue.
    ''' </summary>
    <Category("Time Stamps"), _
    Description("The Date the Folder was Created."), _
    [ReadOnly](True), DisplayName("Created Date")> _
    Public Property CreatedDate() As DateTime
    <Category("Time Stamps"), _
    Description("The Date the Folder was Modified."), _
    DisplayName("Modified Date"), [ReadOnly](True)> _
    Public Property ModifiedDate() As DateTime

#End Region

#End Region

#Region "Overrides Data Row Access"

    Protected Overrides Sub GetRowDataItems()

    End Sub

    Protected Overrides Sub SetRowDataItems()

    End Sub
#End Region

#Region "Override Data Column Defintions"

    Protected Overrides Function CreateDataColumns() As Boolean
        Return True
    End Function

#End Region

#Region "Explicit Data Folder Methods"
    Public Function SelectFolders(Optional ByVal folderType As FolderTypes = FolderTypes.Data_Query_Folder) As Boolean

        Return True
    End Function


    Public Function SelectByParentGUID(ByVal parentGUID As String) As Boolean

        Return True

    End Function

    Public Function DeleteByParentGUID(ByVal parentGUID As String) As Boolean

        Return True

    End Function
#End Region
End Class

''' <summary>
''' Items are typed as DataFolder through the generic base collection.
''' </summary>
<Serializable()> <LicenseProvider(GetType(MIROVAN_LicenseProvider))> Public Class DataFolders
    Inherits EngineDataCollectionBase(Of DataFolder)

#Region " Constructors "
    Public Sub New()

        MyBase.New()
    End Sub

    Shared Sub New()
        ' This is the same per-type license check as DataFolder's, made separately, so using the
        ' collection also requires a license for DataFolders itself.
        LicenseManager.Validate(GetType(DataFolders))
    End Sub
#End Region

#Region " Explicit Data Folders Methods "
    ''' <summary>
    ''' The default folderType, Data_Query_Folder, matches the default of DataFolder.SelectFolders.
    ''' </summary>
    Public Overloads Function LoadFolders(Optional ByVal folderType As DataFolder.FolderTypes = DataFolder.FolderTypes.Data_Query_Folder) As Boolean

        Return True
    End Function

    Public Overloads Function CloseConnections() As Boolean
        Return True
    End Function
#End Region

End Class
