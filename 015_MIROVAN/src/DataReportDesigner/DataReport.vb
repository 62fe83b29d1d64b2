' Defines the designer-side records for report folders and report fragments, plus typed
' collections that hold them, so that a property grid can edit them and XML serialization can
' persist them. ReportFolder and ReportFragment keep every value in a private backing field, and
' their attributes decide grid grouping, read-only display and XML shape. ReportFragmentFolder
' reuses ReportFolder under its own XML element name. ReportFolders must be subclassed;
' ReportFragmentFolders and ReportFragments can each be built empty or seeded with one item
' through Add. The select, delete, load and close methods all return True and leave the objects'
' fields unchanged.
Option Strict On
Imports System.IO
Imports MIROVAN.DataEngine.Core
Imports System.Data.SqlClient
Imports MIROVAN.UtilityLibrary
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.Serialization
Imports System.CodeDom
Imports System.Xml.Serialization, System.Xml
Imports MIROVAN.DataAssetEngine.DataStore
Imports MIROVAN.DataReportEngine

Namespace DataReportDesigner

#Region " Report Folder Classes"

    ''' <summary>
    ''' The Report Folder class contains the columns and methods to manipulate the Report_Folder table.
    ''' </summary>
    <Serializable(), DefaultProperty("ID")> Public Class ReportFolder
        Inherits ReportDesignerElement

#Region "Public"
        ''' <summary>
        ''' Constructor for the Report Folder
        ''' </summary>
        Public Sub New()
            ' The parameterless form leaves DataSource as the base element's constructor sets it,
            ' so a folder made this way has no data source of its own until one is assigned.
            MyBase.New()

        End Sub

        Public Sub New(ByVal DataSource As DataSource)
            MyBase.New()
            ' The assignment comes after MyBase.New because VB requires the base constructor call
            ' to be the first statement, and the DataSource property belongs to the inherited
            ' element.
            Me.DataSource = DataSource
        End Sub

        <Browsable(False)> Public Property ParentGUID() As String

            Get
                ' Browsable(False) hides this from the property grid, but as a public read/write
                ' property it is still written by XmlSerializer; the value is stored with no check
                ' that it names an existing folder.
                Return _ParentGUID

            End Get
            Set(value As String)
                _ParentGUID = value
            End Set

        End Property

        <Browsable(False)> Public Property ParentIndex() As Integer

            Get
                ' Hidden from the grid like ParentGUID; the backing Integer is 0 until set, so an
                ' unset folder and one explicitly at index 0 look the same.
                Return _ParentIndex

            End Get
            Set(value As Integer)
                _ParentIndex = value
            End Set

        End Property

        <Browsable(False)> Public Property ParentLevel() As Integer

            Get
                ' Stored as given with no range check; 0 is also the default, so an unset level
                ' cannot be told from an assigned level 0.
                Return _ParentLevel

            End Get
            Set(value As Integer)
                _ParentLevel = value
            End Set

        End Property


        ''' <summary>
        ''' The unique ID of this Report Folder
        ''' </summary>
        <XmlAttribute(), Description("The ID of the Report Folder."), [ReadOnly](True), Category("Report Folder"), DisplayName("ID"), BrowsableAttribute(True)> _
        Public Overrides Property ID() As Integer

            Get
                ' Storage stays in the base element; the override adds no logic, only attributes
                ' that write ID as an XML attribute and show it read-only under the Report Folder
                ' category.
                Return MyBase.ID

            End Get
            Set(value As Integer)
                MyBase.ID = value
            End Set

        End Property

        ''' <summary>
        ''' The unique GUID of this Report Folder
        ''' </summary>
        <XmlAttribute(), Description("The GUID of the Report Folder."), [ReadOnly](True), Category("Report Folder"), DisplayName("GUID"), BrowsableAttribute(True)> _
        Public Overrides Property GUID() As String

            Get
                ' Same pattern as ID: the value lives in the base element, and the attributes make
                ' GUID an XML attribute that the grid shows as read-only.
                Return MyBase.GUID

            End Get
            Set(value As String)
                MyBase.GUID = value
            End Set

        End Property

        ''' <summary>
        ''' The Name of this Report Folder
        ''' </summary>
        <Category("Report Folder"), Description("The Name of the Report Folder."), DisplayName("Name")> _
        Public Property FolderName() As String

            Get
                ' Shown as "Name" in the grid while the code and XML use FolderName; the string is
                ' Nothing until set.
                Return _FolderName
            End Get
            Set(value As String)
                _FolderName = value
            End Set

        End Property

        ''' <summary>
        ''' The Report Folder description.
        ''' </summary>
        <MIROVAN.UtilityLibrary.MaxLength(255)> _
        <Category("Report Folder"), Description("The Description of the Report Folder."), DisplayName("Description"), _
        Editor(GetType(MIROVAN.UtilityLibrary.MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property Description() As String

            Get
                ' The setter stores the text as given; it makes no length check of its own,
                ' whatever the MaxLength(255) attribute declares.
                Return _Description

            End Get
            Set(value As String)
                _Description = value

            End Set

        End Property


        ''' <summary>
        ''' The Report Folder Refernece.
        ''' </summary>
        <Category("Report Folder"), Description("The Reference for the Report Folder.")> Public Property Reference() As String

            Get
                ' No DisplayName is set, so the grid shows the property name "Reference" under the
                ' Report Folder category.
                Return _Reference

            End Get
            Set(value As String)
                _Reference = value
            End Set

        End Property

        ''' <summary>
        ''' Report Folder Notes field
        ''' </summary>
        <Category("Report Folder"), Description("The Notes for the Report Folder."), DisplayName("Notes"), _
        Editor(GetType(MIROVAN.UtilityLibrary.MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property Notes() As String

            Get
                Return _Notes

            End Get
            Set(value As String)
                _Notes = value

            End Set

        End Property


        ''' <summary>
        ''' Created By field
        ''' </summary>
        <Category("User Names"), DisplayName("Created By"), Description("The User Name of the Creator."), ReadOnlyAttribute(True)> Public Property CreatedBy() As String

            Get
                ' ReadOnlyAttribute only stops editing in the grid; the setter is public, so
                ' loading or deserializing code can still assign it.
                Return _CreatedBy

            End Get
            Set(value As String)
                _CreatedBy = value

            End Set

        End Property


        ''' <summary>
        ''' Modified By field
        ''' </summary>
        <Category("User Names"), ReadOnlyAttribute(True), Description("The User Name of the Modifier."), DisplayName("Modified By")> Public Property ModifiedBy() As String

            Get
                Return _ModifiedBy

            End Get
            Set(value As String)
                _ModifiedBy = value

            End Set

        End Property


        ''' <summary>
        ''' Created Date field
        ''' </summary>
        <Category("Time Stamps"), DisplayName("Created Date"), Description("The Date the Folder was Created."), [ReadOnly](True)> Public Property CreatedDate() As Date

            Get
                ' A Date field defaults to Date.MinValue (1 January 0001), which is what an
                ' unsaved folder reports here.
                Return _CreatedDate

            End Get
            Set(value As Date)
                _CreatedDate = value

            End Set

        End Property


        ''' <summary>
        ''' Modified Date field
        ''' </summary>
        <Category("Time Stamps"), DisplayName("Modified Date"), Description("The Date the Folder was Modified."), [ReadOnly](True)> Public Property ModifiedDate() As Date

            Get
                Return _ModifiedDate

            End Get
            Set(value As Date)
                _ModifiedDate = value

            End Set

        End Property

        ''' <summary>
        ''' Determins that all required fields have been provided.
        ''' </summary>
        Public Function IsValid() As Boolean

            ' Returns True with no field checks, so a folder whose FolderName is still Nothing
            ' also counts as valid.
            Return True

        End Function



        ''' <summary>
        ''' An empty override: whenever the base element calls it, the folder's fields stay as they
        ''' are.
        ''' </summary>
        Protected Overrides Sub GetRowDataItems()

        End Sub

        ''' <summary>
        ''' Also empty, so the folder's fields are not copied to any row data when the base element
        ''' calls this.
        ''' </summary>
        Protected Overrides Sub SetRowDataItems()

        End Sub

        Public Function SelectFolders() As Boolean


            ' Returns True and changes no field or collection.
            Return True

        End Function


        Public Function SelectByParentGUID(ByVal ParentGUID As String) As Boolean

            ' Returns True for any ParentGUID, including Nothing, and stores nothing.
            Return True

        End Function


        Public Function DeleteByParentGUID(ByVal ParentGUID As String) As Boolean

            ' Returns True for any ParentGUID without changing this object.
            Return True

        End Function

#End Region

#Region "Private"
        ''' <summary>
        ''' Backing fields for the grid-hidden position values; the GUID is Nothing and the Integers
        ''' are 0 until assigned.
        ''' </summary>
        Private _ParentGUID As String
        Private _ParentIndex As Integer
        Private _ParentLevel As Integer

        ''' <summary>
        ''' String fields start as Nothing rather than an empty string, so XmlSerializer leaves them
        ''' out until they are set.
        ''' </summary>
        Private _FolderName As String
        Private _Description As String
        Private _Reference As String
        Private _Notes As String
        Private _CreatedBy As String
        Private _ModifiedBy As String
        ''' <summary>
        ''' Both dates start at Date.MinValue until assigned.
        ''' </summary>
        Private _CreatedDate As Date
        Private _ModifiedDate As Date


#End Region

    End Class

    ''' <summary>
    ''' The report Folder class contains all the methods to list Report Folders.
    ''' </summary>
    <Serializable()> Public MustInherit Class ReportFolders
        Inherits EngineDataCollectionBase(Of ReportFolder)

#Region "Public"

        Protected Sub New()

            ' With the class MustInherit and this constructor Protected, only subclasses such as
            ' ReportFragmentFolders can create a folder collection.
            MyBase.New()

        End Sub


        ''' <summary>
        ''' Load the Report Folders that match the Folder Criteria
        ''' </summary>
        Public Overridable Function LoadFolders(Optional ByVal FolderCriteria As String = "") As Boolean

            ' Overridable so each concrete collection can supply its own loading; this base
            ' version returns True for any criteria and leaves the collection unchanged.
            Return True

        End Function

        Public Function CloseConnections() As Boolean
            ' Returns True without changing any state.
            Return True
        End Function

#End Region


    End Class

#End Region

#Region "Report Fragment Classes"
    ''' <summary>
    ''' The Report Fragment class contains the columns and methods to manipulate Report Fragments.
    ''' </summary>
    <Serializable()> Public Class ReportFragment
        Inherits ReportDesignerElement

#Region "Public"
        ''' <summary>
        ''' Constructor for the Report Fragment
        ''' </summary>
        Public Sub New()
            ' Leaves DataSource as the base constructor sets it, the same as the parameterless
            ' ReportFolder constructor.
            MyBase.New()

        End Sub

        Public Sub New(ByVal DataSource As DataSource)
            MyBase.New()
            ' Set after MyBase.New, as VB requires the base call to come first.
            Me.DataSource = DataSource
        End Sub

        <Browsable(False)> Public Property FolderGUID() As String

            Get
                ' Hidden from the grid but still written by XmlSerializer; it is stored as a plain
                ' string, separate from the GUID type taken by some SelectByFolder and
                ' DeleteByFolder overloads.
                Return _FolderGUID

            End Get
            Set(value As String)
                _FolderGUID = value
            End Set

        End Property

        ''' <summary>
        ''' The unique ID of the Report Fragment
        ''' </summary>
        <XmlAttribute(), Description("The ID of the Report Fragment."), [ReadOnly](True), Category("Report Fragment"), DisplayName("ID"), BrowsableAttribute(True)> _
        Public Overrides Property ID() As Integer

            Get
                ' The value lives in the base element; the override adds XML-attribute output and
                ' a read-only grid entry under Report Fragment.
                Return MyBase.ID

            End Get
            Set(value As Integer)
                MyBase.ID = value
            End Set

        End Property
        ''' <summary>
        ''' The unique GUID of the Report Fragment
        ''' </summary>
        <XmlAttribute(), Description("The GUID of the Report Fragment."), [ReadOnly](True), Category("Report Fragment"), DisplayName("GUID"), BrowsableAttribute(True)> _
        Public Overrides Property GUID() As String

            Get
                ' Stored in the base element, written as an XML attribute, and read-only in the
                ' grid.
                Return MyBase.GUID

            End Get
            Set(value As String)
                MyBase.GUID = value
            End Set

        End Property


        ''' <summary>
        ''' The Report Fragment Name.
        ''' </summary>
        <Category("Report Fragment"), Description("The Report Fragment Name."), DisplayName("Name")> _
        Public Property FragmentName() As String

            Get
                ' Shown as "Name" in the grid; Nothing until assigned.
                Return _FragmentName
            End Get
            Set(value As String)
                _FragmentName = value
            End Set

        End Property

        ''' <summary>
        ''' The Report Fragment Description.
        ''' </summary>
        <MIROVAN.UtilityLibrary.MaxLength(255)> _
        <Category("Report Fragment"), Description("The Report Fragment Description."), DisplayName("Description"), _
        Editor(GetType(MIROVAN.UtilityLibrary.MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property Description() As String

            Get
                ' The setter stores the value as given and checks no length itself.
                Return _Description

            End Get
            Set(value As String)
                _Description = value
            End Set

        End Property


        ''' <summary>
        ''' The Report Fragment Refernece.
        ''' </summary>
        <Description("The Report Fragment Reference."), Category("Report Fragment"), DisplayName("Reference")> _
        Public Property Reference() As String

            Get
                ' A plain stored string, grouped under Report Fragment.
                Return _Reference

            End Get
            Set(value As String)
                _Reference = value
            End Set

        End Property


        ''' <summary>
        ''' The Report Fragment Notes.
        ''' </summary>
        <Editor(GetType(MIROVAN.UtilityLibrary.MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor)), Description("The Report Fragment Notes."), Category("Report Fragment"), DisplayName("Notes")> _
        Public Property Notes() As String

            Get
                ' Edited through the multi-line text editor and stored unchanged.
                Return _Notes

            End Get
            Set(value As String)
                _Notes = value

            End Set

        End Property


        ''' <summary>
        ''' The Report Fragment Report Enabled.
        ''' </summary>
        <Category("Report Fragment"), DisplayName("Enabled"), Description("The Report Enabled option will include the Report in the Fragments.")> _
        Public Property ReportEnabled() As Boolean

            Get
                ' A Boolean field, so a new fragment reports False until this is set.
                Return _ReportEnabled

            End Get
            Set(value As Boolean)
                _ReportEnabled = value

            End Set

        End Property


        ''' <summary>
        ''' The Report Fragment Report Source.
        ''' </summary>
        <Category("Report Fragment"), DisplayName("Source"), Description("The Report Fragment Source.")> _
        Public Property ReportSource() As ResourceSources

            Get
                ' The enum field starts at the ResourceSources member whose value is 0 until
                ' assigned.
                Return _ReportSource

            End Get
            Set(value As ResourceSources)
                _ReportSource = value

            End Set

        End Property

        ''' <summary>
        ''' The Report Fragment Report File for Open and Save actions.
        ''' </summary>
        <RefreshProperties(RefreshProperties.All)> _
        <Browsable(False)> _
        Public Property ReportFile() As String
            Get
                ' Hidden from the grid yet still serialized. Its field is separate from the one
                ' behind FileURI, so setting one leaves the other unchanged.
                Return _ReportFile
            End Get
            Set(value As String)
                _ReportFile = value
            End Set
        End Property


        ''' <summary>
        ''' The Report Fragment Report File for Open and Save actions.
        ''' </summary>
        <XmlIgnore(), _
        DisplayName("Fragment File"), _
        Category("Report Fragment"), _
        Description("The Location to the shared Report Fragment File."), _
        RefreshProperties(RefreshProperties.All), _
        FileDialogFilter("XML files (*.xml)|*.xml|All files (*.*)|*.*"), _
        Editor(GetType(MIROVAN.ContentConvertor.ContentFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property FileURI() As DataURIBuilder
            Get
                ' XmlIgnore keeps this out of XML output, so only ReportFile carries a file
                ' location into XML. RefreshProperties.All makes the grid re-read every property
                ' after an edit here.
                Return _ReportFileURI
            End Get
            Set(value As DataURIBuilder)
                _ReportFileURI = value
            End Set
        End Property


        ''' <summary>
        ''' The Report Fragment Report Text.
        ''' </summary>
        <DisplayName("Fragment Text"), _
        Description("The Report Fragment Embedded Text RDL XML."), _
        Category("Report Fragment"), _
        Editor(GetType(ReportXMLEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property ReportText() As String

            Get
                ' Holds the embedded report definition text, edited with ReportXMLEditor; the
                ' setter does not parse or check the XML.
                Return _ReportText
            End Get
            Set(value As String)
                _ReportText = value
            End Set

        End Property


        ''' <summary>
        ''' Created By field
        ''' </summary>
        <Category("User Names"), DisplayName("Created By"), Description("The User Name of the Creator of the Report Fragment."), ReadOnlyAttribute(True)> _
        Public Property CreatedBy() As String

            Get
                ' Read-only in the grid only; code can still assign it through the public setter.
                Return _CreatedBy

            End Get
            Set(value As String)
                _CreatedBy = value

            End Set

        End Property


        ''' <summary>
        ''' Modified By field
        ''' </summary>
        <Category("User Names"), ReadOnlyAttribute(True), Description("The User Name of the Modifier of the Report Fragment."), DisplayName("Modified By")> _
        Public Property ModifiedBy() As String

            Get
                Return _ModifiedBy

            End Get
            Set(value As String)
                _ModifiedBy = value

            End Set

        End Property


        ''' <summary>
        ''' Created Date field
        ''' </summary>
        <Category("Time Stamps"), DisplayName("Created Date"), Description("The Created Date of the Report Fragment."), [ReadOnly](True)> _
        Public Property CreatedDate() As Date

            Get
                ' Defaults to Date.MinValue until a value is assigned.
                Return _CreatedDate

            End Get
            Set(value As Date)
                _CreatedDate = value

            End Set

        End Property


        ''' <summary>
        ''' Modified Date field
        ''' </summary>
        <Category("Time Stamps"), DisplayName("Modified Date"), Description("The Modified Date of the Report Fragment."), [ReadOnly](True)> _
        Public Property ModifiedDate() As Date

            Get
                Return _ModifiedDate

            End Get
            Set(value As Date)
                _ModifiedDate = value

            End Set

        End Property


        ''' <summary>
        ''' Empty override: calls from the base element leave the fragment's fields unchanged.
        ''' </summary>
        Protected Overrides Sub GetRowDataItems()

        End Sub

        ''' <summary>
        ''' Empty, so no fragment values are copied out when the base element calls it.
        ''' </summary>
        Protected Overrides Sub SetRowDataItems()

        End Sub

        Public Function SelectByFolder(ByVal FolderGUID As String) As Boolean


            ' The String overload returns True for any FolderGUID and loads nothing.
            Return True

        End Function


        Public Function SelectByFolder(ByVal FolderGUID As System.Guid) As Boolean


            ' The Guid overload behaves like the String one and returns True.
            Return True

        End Function


        ''' <summary>
        ''' Delete the Report Fragments of a Folder
        ''' </summary>
        Public Function DeleteByFolder(ByVal FolderGUID As System.Guid) As Boolean


            ' Returns True for any Guid and changes no state.
            Return True

        End Function

        Public Function DeleteByFolder(ByVal FolderGUID As String) As Boolean




            ' The String overload also returns True and deletes nothing held by this object.
            Return True

        End Function

#End Region

#Region "Private"

        ''' <summary>
        ''' Stores the folder link as a string, with no check against any folder.
        ''' </summary>
        Private _FolderGUID As String

        Private _FragmentName As String
        Private _Description As String
        Private _Reference As String
        Private _Notes As String

        ''' <summary>
        ''' These fields start as False, the enum's zero member, and two Nothing references.
        ''' </summary>
        Private _ReportEnabled As Boolean
        Private _ReportSource As ResourceSources
        Private _ReportFile As String
        Private _ReportText As String
        Private _ReportFileURI As DataURIBuilder

        Private _CreatedBy As String
        Private _ModifiedBy As String
        ''' <summary>
        ''' Both dates start at Date.MinValue.
        ''' </summary>
        Private _CreatedDate As Date
        Private _ModifiedDate As Date

#End Region

    End Class

    ''' <summary>
    ''' The report fragment Folder class contains the columns and methods to manipulate the Report Fragment Folder table.
    ''' </summary>
    <Serializable(), DefaultProperty("ID")> <XmlType("ReportFragmentFolder"), XmlRoot("ReportFragmentFolder")> _
    Public Class ReportFragmentFolder
        Inherits ReportFolder

#Region "Public"

        Public Sub New()
            ' Adds no members of its own; the class differs from ReportFolder only in its XmlType
            ' and XmlRoot name.
            MyBase.New()

        End Sub

        Public Sub New(ByVal DataSource As DataSource)
            ' Passes the data source to ReportFolder's constructor, which assigns it after the
            ' base element is built.
            MyBase.New(DataSource)

        End Sub

#End Region

#Region "Private"
#End Region

    End Class

    ''' <summary>
    ''' The report Fragment Folder Collection class contains all the methods to list Report Fragment Folders.
    ''' </summary>
    <Serializable()> Public Class ReportFragmentFolders
        Inherits ReportFolders

#Region "Public"

        Public Sub New()

            ' A concrete subclass, needed because ReportFolders is MustInherit with a Protected
            ' constructor.
            MyBase.New()

        End Sub

        Public Sub New(ByVal ReportFragmentFolder As ReportFragmentFolder)

            MyBase.New()
            ' The collection is typed to ReportFolder, so a ReportFragmentFolder is accepted here
            ' as a derived type; the seeding constructor adds the one item after the base is
            ' built.
            Me.Add(ReportFragmentFolder)

        End Sub

        ''' <summary>
        ''' Load the Report Fragment Folders that match the Folder Criteria
        ''' </summary>
        Public Overrides Function LoadFolders(Optional ByVal FolderCriteria As String = "") As Boolean

            ' Overrides the base LoadFolders and likewise returns True for any criteria, leaving
            ' the collection as it is.
            Return True

        End Function

#End Region

    End Class

    ''' <summary>
    ''' The report Fragment class contains all the methods to list Report Fragments.
    ''' </summary>
    <Serializable()> Public Class ReportFragments
        Inherits EngineDataCollectionBase(Of ReportFragment)

#Region "Public"

        Public Sub New()

            ' Creates an empty fragment collection.
            MyBase.New()

        End Sub

        Public Sub New(ByVal ReportFragment As ReportFragment)

            MyBase.New()
            ' Seeds the new collection with the given fragment through the inherited Add.
            Me.Add(ReportFragment)

        End Sub

        ''' <summary>
        ''' Load the Report Fragments that match the Fragment Criteria
        ''' </summary>
        Public Function LoadFolders(Optional ByVal FragmentCriteria As String = "") As Boolean


            ' Takes fragment criteria despite its name; it is not an override, because this class
            ' derives directly from EngineDataCollectionBase, and it returns True without loading.
            Return True

        End Function

        Public Function CloseConnections() As Boolean


            ' Returns True without changing any state.
            Return True

        End Function

#End Region

    End Class

#End Region
End Namespace
