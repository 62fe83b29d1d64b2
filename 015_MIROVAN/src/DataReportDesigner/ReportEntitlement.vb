' Defines the report-designer record for a license entitlement and the small types around it: a
' log entry, a log collection, a folder, a folder collection and an entitlement collection.
' ReportEntitlement keeps its state in private fields that are exposed through properties whose
' attributes drive the designer's property grid and XML serialization. Its two overrides copy data
' between those fields and the base class's _DataRow: GetRowDataItems reads the row into the
' fields, and SetRowDataItems writes the fields back. Only some fields take part in both
' directions, so which field a property edits decides whether a change reaches the row.
Imports System
Imports System.Web
Imports System.Xml
Imports System.ComponentModel

Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataAssetEngine.DataStore
Imports MIROVAN.DataEngine
Imports MIROVAN.DataEngine.Core

Imports MIROVAN.DataReportEngine
Imports MIROVAN.UtilityLibrary


Imports System.Security.Cryptography

Imports System.Xml.Serialization
Imports System.Xml.XPath

Imports System.Security.Cryptography.X509Certificates

Imports System.IO
Imports System.Web.Services.Protocols
Imports System.Management

Namespace DataReportDesigner

    ''' <summary>
    ''' 
    ''' <para>Report License Entitlement Data Row.</para>
    ''' 
    ''' </summary>
    <Serializable(),
    XmlRoot("ReportEntitlement"),
    XmlType("ReportEntitlement")>
    Public Class ReportEntitlement
        Inherits ReportDesignerElement

#Region " Class Data Members"


        'Entitlement Table Data
        Private _FolderGUID As String
        ''' <summary>
        ''' Free-text fields that are loaded from and saved to the row columns of the same names.
        ''' </summary>
        Private _LicenseName As String
        Private _Description As String
        Private _Reference As String
        Private _Notes As String
        Private _LicenseOrder As Integer
        Private _LicenseEnabled As Boolean
        Private _LicenseLogging As Boolean
        Private _LicenseSource As ResourceSources
        ''' <summary>
        ''' Stored file location; this string, not _LicenseFileURI, is written back to the
        ''' LicenseFile column.
        ''' </summary>
        Private _LicenseFileName As String
        ''' <summary>
        ''' Built from _LicenseFileName when the row is loaded; neither setter keeps it in step with
        ''' _LicenseFileName afterwards.
        ''' </summary>
        Private _LicenseFileURI As DataURIBuilder
        Private _LicenseText As String

        ''' <summary>
        ''' Audit fields that GetRowDataItems reads from the row; SetRowDataItems does not write
        ''' them back.
        ''' </summary>
        Private _CreatedBy As String
        Private _CreatedDate As Date
        Private _ModifiedBy As String
        Private _ModifiedDate As Date

        'Entitlement Logging Data
        Private _LogsData As LicenseLogs

        'Entitlement Last Published Data
        Private _LastPublishedBy As String
        ''' <summary>
        ''' Neither row method reads or writes this field or _LastPublishedBy, so they change only
        ''' through their properties or deserialization.
        ''' </summary>
        Private _LastPublishedDate As Date

#End Region

#Region " Public Class Methods"

        ''' <summary>
        ''' 
        ''' <para>New Report Entitlement.</para>
        ''' 
        ''' </summary>
        Public Sub New()

            ' Leaves every field at its default, so strings and LicenseFileURI stay Nothing until
            ' set or loaded from a row.
            MyBase.New()

        End Sub

        ''' <summary>
        ''' 
        ''' <para>New Report Entitlement.</para>
        ''' 
        ''' </summary>
        Public Sub New(ByVal DataSource As MIROVAN.DataEngine.Core.DataSource)

            ' Passes the data source to the base element; fields are filled only when
            ' GetRowDataItems runs against the base row.
            MyBase.New(DataSource)

        End Sub

#End Region

#Region " Public Class Property Methods"

#Region " Category : Report Entitlement"

        ''' <summary>
        ''' 
        ''' <para>The Folder GUID of the Report Entitlement.</para>
        ''' 
        ''' </summary>
        <Browsable(False)>
        Public Property FolderGUID As String
            Get
                ' Hidden from the property grid; its value is saved to the FolderGuid column and
                ' ties the entitlement to a folder.
                Return Me._FolderGUID
            End Get
            Set(ByVal value As String)
                Me._FolderGUID = value
            End Set
        End Property

        ''' <summary>
        ''' 
        ''' <para>The ID of the Report Entitlement.</para>
        ''' 
        ''' </summary>
        <DisplayName("ID"),
        Category("Report Entitlement"),
        [ReadOnly](True),
        Browsable(True),
        Description("The ID of the Report Entitlement."),
        XmlAttribute()>
        Public Overrides Property ID As Integer
            Get
                ' Overridden only to attach grid and XML attributes; storage stays in the base
                ' class, and the value is serialized as an XML attribute instead of an element.
                Return MyBase.ID
            End Get
            Set(ByVal value As Integer)
                MyBase.ID = value
            End Set
        End Property

        ''' <summary>
        ''' 
        ''' <para>The GUID of the Report Entitlement.</para>
        ''' 
        ''' </summary>
        <Category("Report Entitlement"),
        DisplayName("GUID"),
        [ReadOnly](True),
        Browsable(True),
        Description("The GUID of the Report Entitlement."),
        XmlAttribute()>
        Public Overrides Property GUID As String
            Get
                ' As with ID, the override adds attributes only: the grid shows it read-only, and
                ' it is written as an XML attribute.
                Return MyBase.GUID
            End Get
            Set(ByVal value As String)
                MyBase.GUID = value
            End Set
        End Property

        ''' <summary>
        ''' 
        ''' <para>The Name of the Report License Entitlement.</para>
        ''' 
        ''' </summary>
        <Category("Report Entitlement"),
        DisplayName("License Name"),
        Description("The Name of the Report License Entitlement.")>
        Public Property LicenseName As String
            Get
                ' Saved to and loaded from the LicenseName column.
                Return Me._LicenseName
            End Get
            Set(ByVal value As String)
                Me._LicenseName = value
            End Set
        End Property

        ''' <summary>
        ''' 
        ''' <para>The Report Entitlement Description.</para>
        ''' 
        ''' </summary>
        <Category("Report Entitlement"),
        DisplayName("Description"),
        Description("The Report Entitlement Description."),
        Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor)),
        MaxLength(255)>
        Public Property Description As String
            Get
                Return Me._Description
            End Get
            Set(ByVal value As String)
                ' The 255-character limit is declared by the MaxLength attribute only; this setter
                ' stores the value unchanged.
                Me._Description = value
            End Set
        End Property

        ''' <summary>
        ''' 
        ''' <para>The Report Entitlement Reference.</para>
        ''' 
        ''' </summary>
        <Category("Report Entitlement"),
        DisplayName("Reference"),
        Description("The Report Entitlement Reference.")>
        Public Property Reference As String
            Get
                Return Me._Reference
            End Get
            Set(ByVal value As String)
                ' Saved to and loaded from the Reference column.
                Me._Reference = value
            End Set
        End Property

        ''' <summary>
        ''' 
        ''' <para>The Report Entitlement Notes.</para>
        ''' 
        ''' </summary>
        <Category("Report Entitlement"),
        DisplayName("Notes"),
        Description("The Report Entitlement Notes."),
        Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))>
        Public Property Notes As String
            Get
                Return Me._Notes
            End Get
            Set(ByVal value As String)
                ' Edited through the multi-line editor and saved to the Notes column.
                Me._Notes = value
            End Set
        End Property

        ''' <summary>
        ''' 
        ''' <para>The LicenseOrder of the Report Entitlement.</para>
        ''' 
        ''' </summary>
        <Browsable(False)>
        Public Property LicenseOrder As Integer
            Get
                Return Me._LicenseOrder
            End Get
            Set(ByVal value As Integer)
                ' Hidden from the grid, but it is still saved to the LicenseOrder column as an
                ' Integer.
                Me._LicenseOrder = value
            End Set
        End Property

        ''' <summary>
        ''' 
        ''' <para>The License Enabled option will include the License in the Licensing Operation.</para>
        ''' 
        ''' </summary>
        <Category("Report Entitlement"),
        DisplayName("Enabled"),
        Description("The License Enabled option will include the License in the Licensing Operation.")>
        Public Property LicenseEnabled As Boolean
            Get
                Return Me._LicenseEnabled
            End Get
            Set(ByVal value As Boolean)
                ' Stored in the LicenseEnabled column and converted with CBool on load.
                Me._LicenseEnabled = value
            End Set
        End Property

        ''' <summary>
        ''' 
        ''' <para>The License Logging option will Log License Operations.</para>
        ''' 
        ''' </summary>
        <Category("Report Entitlement"),
        DisplayName("Logging"),
        Description("The License Logging option will Log License Operations.")>
        Public Property LicenseLogging As Boolean
            Get
                Return Me._LicenseLogging
            End Get
            Set(ByVal value As Boolean)
                ' Stored in the LicenseLogging column and converted with CBool on load.
                Me._LicenseLogging = value
            End Set
        End Property

        ''' <summary>
        ''' 
        ''' <para>The License Entitlement Source.</para>
        ''' 
        ''' </summary>
        <Category("Report Entitlement"),
        DisplayName("Source"),
        Description("The License Entitlement Source.")>
        Public Property LicenseSource As ResourceSources
            Get
                Return Me._LicenseSource
            End Get
            Set(ByVal value As ResourceSources)
                ' Saved to the LicenseSource column as the enum value.
                Me._LicenseSource = value
            End Set
        End Property

        ''' <summary>
        ''' 
        ''' <para>The LicenseFile of the Report Entitlement.</para>
        ''' 
        ''' </summary>
        <RefreshProperties(RefreshProperties.All),
        Browsable(False)>
        Public Property LicenseFile As String
            Get
                ' Hidden string form of the license file location, and the only one saved to the
                ' row.
                Return Me._LicenseFileName
            End Get
            Set(ByVal value As String)
                ' RefreshProperties.All makes the grid re-read every property after this changes;
                ' the setter itself does not update FileURI.
                Me._LicenseFileName = value


            End Set
        End Property

        ''' <summary>
        ''' 
        ''' <para>The Location to the shared License Entitlement File.</para>
        ''' 
        ''' </summary>
        <Category("Report Entitlement"),
        DisplayName("License File"),
        Description("The Location to the shared License Entitlement File."),
        Editor(GetType(ContentConvertor.ContentFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)),
        FileDialogFilter("XML files (*.xml)|*.xml|All files (*.*)|*.*"),
        RefreshProperties(RefreshProperties.All),
        XmlIgnore()>
        Public Property FileURI As DataURIBuilder
            Get
                ' Grid-facing form of the file location; XmlIgnore keeps it out of XML, so only
                ' LicenseFile is serialized.
                Return Me._LicenseFileURI
            End Get
            Set(ByVal value As DataURIBuilder)
                ' Replaces the builder object only; _LicenseFileName is unchanged, so
                ' SetRowDataItems still writes the earlier file name unless LicenseFile is also
                ' set.
                Me._LicenseFileURI = value


            End Set
        End Property

        ''' <summary>
        ''' 
        ''' <para>The License Entitlement Embedded Text RDL.</para>
        ''' 
        ''' </summary>
        <Category("Report Entitlement"),
        DisplayName("License Text"),
        Description("The License Entitlement Embedded Text RDL."),
        Editor(GetType(ReportXMLEditor), GetType(System.Drawing.Design.UITypeEditor))>
        Public Property LicenseText As String
            Get
                ' Embedded RDL text edited with the report XML editor and saved to the LicenseText
                ' column.
                Return Me._LicenseText
            End Get
            Set(ByVal value As String)
                Me._LicenseText = value
            End Set
        End Property


#End Region

#Region " Category : Time Stamps"

        ''' <summary>
        ''' 
        ''' <para>The Created Date of the Report License.</para>
        ''' 
        ''' </summary>
        <[ReadOnly](True),
        Category("Time Stamps"),
        DisplayName("Created Date"),
        Description("The Created Date of the Report License.")>
        Public Property CreatedDate As Date
            Get
                ' The setter below has no body, so assignments, including deserialized values, are
                ' dropped; only GetRowDataItems sets this field.
                Return Me._CreatedDate
            End Get
            Set(ByVal value As Date)
            End Set
        End Property

        ''' <summary>
        ''' 
        ''' <para>The Modified Date of the Report License.</para>
        ''' 
        ''' </summary>
        <[ReadOnly](True),
        Category("Time Stamps"),
        DisplayName("Modified Date"),
        Description("The Modified Date of the Report License.")>
        Public Property ModifiedDate As Date
            Get
                ' As with CreatedDate, the empty setter drops assigned values, and only
                ' GetRowDataItems fills the field from the ModifiedDate column.
                Return Me._ModifiedDate
            End Get
            Set(ByVal value As Date)
            End Set
        End Property

#End Region

#Region " Category : Report Entitlement Logging"

        ''' <summary>
        ''' 
        ''' <para>The Report License Logs.</para>
        ''' 
        ''' </summary>
        <Category("Report Entitlement"),
        DisplayName("License Logs"),
        Description("The Report License Logs."),
        UtilityLibrary.Title("Report License Logs"),
        NoCopy(True)>
        Public Property Logs As LicenseLogs
            Get
                ' Not set by either constructor or by the row methods, so it returns Nothing until
                ' a collection is assigned.
                Return Me._LogsData
            End Get
            Set(ByVal value As LicenseLogs)
                ' NoCopy on this property marks the log collection as not to be copied.
                Me._LogsData = value
            End Set
        End Property


#End Region

#Region " Category : Report Entitlement Last Published"

        ''' <summary>
        ''' 
        ''' <para>The Name of the Last Report Entitlement Publisher.</para>
        ''' 
        ''' </summary>
        <Category("Report Entitlement"),
        DisplayName("Last Published By"),
        Description("The Name of the Last Report Entitlement Publisher."),
        [ReadOnly](True)>
        Public Property LastPublishedBy As String
            Get
                Return Me._LastPublishedBy
            End Get
            Set(ByVal value As String)
                ' Read-only in the grid but settable in code; the value is kept only in this
                ' object.
                Me._LastPublishedBy = value
            End Set
        End Property


        ''' <summary>
        ''' 
        ''' <para>The Last Published Date of the Report Entitlement.</para>
        ''' 
        ''' </summary>
        <Category("Report Entitlement"),
        [ReadOnly](True),
        DisplayName("Last Published Date"),
        Description("The Last Published Date of the Report Entitlement.")>
        Public Property LastPublishedDate As Date
            Get
                Return Me._LastPublishedDate
            End Get
            Set(ByVal value As Date)
                ' Like LastPublishedBy, the value lives only in this object and is not written to
                ' the row.
                Me._LastPublishedDate = value

            End Set
        End Property


#End Region

#Region " Category : User Names"

        ''' <summary>
        ''' 
        ''' <para>The Creator of the Report License.</para>
        ''' 
        ''' </summary>
        <Category("User Names"),
        DisplayName("Created By"),
        [ReadOnly](True),
        Description("The Creator of the Report License.")>
        Public Property CreatedBy As String
            Get
                ' Read-only in the grid; filled from the CreatedBy column on load.
                Return Me._CreatedBy
            End Get
            Set(ByVal value As String)
                ' A value set here stays in memory, because SetRowDataItems does not write the
                ' CreatedBy column.
                Me._CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' 
        ''' <para>The Modifier of the Report License.</para>
        ''' 
        ''' </summary>
        <Category("User Names"),
        DisplayName("Modified By"),
        [ReadOnly](True),
        Description("The Modifier of the Report License.")>
        Public Property ModifiedBy As String
            Get
                Return Me._ModifiedBy
            End Get
            Set(ByVal value As String)
                ' Like CreatedBy, the value is kept in memory and is not written back by
                ' SetRowDataItems.
                Me._ModifiedBy = value
            End Set
        End Property

#End Region

#End Region

#Region "Protected instance methods"

        'This method is over-ridden in child classes to read the relevant row items
        'into the properties of the object.
        Protected Overrides Sub GetRowDataItems()

            ' Every column read here must exist and hold a non-null value, because CStr, CInt,
            ' CBool and CDate throw InvalidCastException on DBNull.Value.
            Me._FolderGUID = CStr(MyBase._DataRow.Item("FolderGuid"))

            Me._LicenseName = CStr(MyBase._DataRow.Item("LicenseName"))
            Me._Description = CStr(MyBase._DataRow.Item("Description"))
            Me._Reference = CStr(MyBase._DataRow.Item("Reference"))
            Me._Notes = CStr(MyBase._DataRow.Item("Notes"))

            Me._LicenseOrder = CInt(MyBase._DataRow.Item("LicenseOrder"))
            Me._LicenseEnabled = CBool(MyBase._DataRow.Item("LicenseEnabled"))
            Me._LicenseLogging = CBool(MyBase._DataRow.Item("LicenseLogging"))
            Me._LicenseSource = CStr(MyBase._DataRow.Item("LicenseSource"))
            Me._LicenseFileName = CStr(MyBase._DataRow.Item("LicenseFile"))
            ' Rebuilds the URI from the file name just read, so FileURI matches LicenseFile right
            ' after a load.
            Me._LicenseFileURI = New DataURIBuilder(Me._LicenseFileName)
            Me._LicenseText = CStr(MyBase._DataRow.Item("LicenseText"))


            ' Audit values are loaded here only; the matching properties cannot push them back to
            ' the row.
            Me._CreatedBy = CStr(MyBase._DataRow.Item("CreatedBy"))
            Me._CreatedDate = CDate(MyBase._DataRow.Item("CreatedDate"))

            Me._ModifiedBy = CStr(MyBase._DataRow.Item("ModifiedBy"))
            Me._ModifiedDate = CDate(MyBase._DataRow.Item("ModifiedDate"))

            Exit Sub

        End Sub

        'This method is over-ridden in child classes to take the properties
        'of a object and assign them to the revelant row items for saving.
        Protected Overrides Sub SetRowDataItems()

            ' Writes eleven columns, from FolderGuid through LicenseText; the CreatedBy,
            ' CreatedDate, ModifiedBy and ModifiedDate columns are left as they were in the row.
            MyBase._DataRow.Item("FolderGuid") = Me._FolderGUID

            MyBase._DataRow.Item("LicenseName") = Me._LicenseName

            MyBase._DataRow.Item("Description") = Me._Description
            MyBase._DataRow.Item("Reference") = Me._Reference
            MyBase._DataRow.Item("Notes") = Me._Notes

            MyBase._DataRow.Item("LicenseOrder") = Me._LicenseOrder
            MyBase._DataRow.Item("LicenseEnabled") = Me._LicenseEnabled
            MyBase._DataRow.Item("LicenseLogging") = Me._LicenseLogging
            MyBase._DataRow.Item("LicenseSource") = Me._LicenseSource

            ' Writes the string field, so a location edited only through FileURI does not reach
            ' this column.
            MyBase._DataRow.Item("LicenseFile") = Me._LicenseFileName
            MyBase._DataRow.Item("LicenseText") = Me._LicenseText

            Exit Sub

        End Sub

#End Region

#Region " Public Selection Methods"

        ''' <summary>
        ''' 
        ''' <para>Selects all Filters by Folder.</para>
        ''' 
        ''' </summary>
        Public Function SelectByFolder(ByVal FolderGUID As String) As Boolean


            Return True

        End Function

        ''' <summary>
        ''' 
        ''' <para>Selects all Filters by Folder.</para>
        ''' 
        ''' </summary>
        Public Function SelectByFolder(ByVal FolderGUID As Guid) As Boolean

            Return True

        End Function

        ''' <summary>
        ''' 
        ''' <para>Deletes by a folder.</para>
        ''' 
        ''' </summary>
        Public Function DeleteByFolder(ByVal FolderGUID As Guid) As Boolean

            Return True

        End Function

        ''' <summary>
        ''' 
        ''' <para>Deletes by a folder.</para>
        ''' 
        ''' </summary>
        Public Function DeleteByFolder(ByVal FolderGUID As String) As Boolean

            Return True

        End Function

#End Region

    End Class

    ''' <summary>
    ''' 
    ''' <para>Report Entitlement Log.</para>
    ''' 
    ''' </summary>
    <Serializable()>
    Public Class LicenseLog
        Inherits ReportBuildItem

        ''' <summary>
        ''' LicenseLog adds only this version string to what it inherits from ReportBuildItem.
        ''' </summary>
        Private _Version As String


#Region " Public Class Methods"

        ''' <summary>
        ''' 
        ''' <para>The Report Build Version.</para>
        ''' 
        ''' </summary>
        <Category("Publish"),
        DisplayName("Version"),
        Description("The Publish Report Version.")>
        Public Property Version As String
            Get
                ' Shown under the Publish category in the grid.
                Return Me._Version
            End Get
            Set(ByVal value As String)
                Me._Version = value
            End Set
        End Property

#End Region

    End Class

    ''' <summary>
    ''' 
    ''' <para>Report Entitlement Log Data.</para>
    ''' 
    ''' </summary>
    <Serializable()>
    Public Class LicenseLogs
        Inherits EngineDataCollectionBase(Of LicenseLog)

        ''' <summary>
        ''' 
        ''' <para>New Report Entitlement Log Data Collection.</para>
        ''' 
        ''' </summary>
        Public Sub New()

        End Sub

    End Class

    ''' <summary>
    ''' 
    ''' <para>Report Entitlement Folder.</para>
    ''' 
    ''' </summary>
    <Serializable(),
    XmlRoot("ReportEntitlementFolder"),
    XmlType("ReportEntitlementFolder"),
    DefaultProperty("ID")>
    Public Class ReportEntitlementFolder
        Inherits ReportFolder

#Region " Public Class Methods"

        ''' <summary>
        ''' 
        ''' <para>New Report Entitlement Folder.</para>
        ''' 
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' 
        ''' <para>New Report Entitlement Folder.</para>
        ''' 
        ''' </summary>
        Public Sub New(ByVal DataSource As MIROVAN.DataEngine.Core.DataSource)

            ' Forwards the data source to ReportFolder; this class adds no state of its own.
            MyBase.New(DataSource)

        End Sub

#End Region


    End Class

    ''' <summary>
    ''' 
    ''' <para>Report Entitlement Folders.</para>
    ''' 
    ''' </summary>
    <Serializable()>
    Public Class ReportEntitlementFolders
        Inherits ReportFolders

#Region " Public Class Methods"

        ''' <summary>
        ''' 
        ''' <para>New Report Entitlement Folders.</para>
        ''' 
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' 
        ''' <para>New Report Entitlement Folders.</para>
        ''' 
        ''' </summary>
        Public Sub New(ByVal ParentFolder As ReportEntitlementFolder)

        End Sub

        ''' <summary>
        ''' 
        ''' <para>Loads all Report Entitlement Folders to the connected DataStore.</para>
        ''' 
        ''' </summary>
        Public Overrides Function LoadFolders(Optional ByVal Filter As String = "") As Boolean

            Return True

        End Function

#End Region

    End Class

    ''' <summary>
    ''' 
    ''' <para>Report Entitlements.</para>
    ''' 
    ''' </summary>
    <Serializable()>
    Public Class ReportEntitlements
        Inherits EngineDataCollectionBase(Of ReportEntitlement)

#Region "Public instance methods"

        ''' <summary>
        ''' 
        ''' <para>New Report Entitlement Object.</para>
        ''' 
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' 
        ''' <para>New Report Entitlement Object.</para>
        ''' 
        ''' </summary>
        Public Sub New(ByVal oReport As ReportEntitlement)

        End Sub

#End Region

#Region "Public Select methods"

        ''' <summary>
        ''' 
        ''' <para>Loads all Report Entitlements to the connected DataStore.</para>
        ''' 
        ''' </summary>
        Public Function LoadFolders(Optional ByVal Filter As String = "") As Boolean

            Return True

        End Function

        ''' <summary>
        ''' 
        ''' <para>Closes connections for all Report Entitlements..</para>
        ''' 
        ''' </summary>
        Public Function CloseConnections() As Boolean

            Return True

        End Function

#End Region

    End Class


End Namespace
