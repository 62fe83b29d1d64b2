' Defines a report template record, its folder types and the collections that load and save both
' from one XML store file. ReportTemplate copies its properties into a name-keyed Items map in
' GetRowDataItems and reads them back in SetRowDataItems, using the same column names both ways.
' ReadStore reads the store into a DataSet. It turns each folder row into a ReportTemplateFolder
' and hands each template row, in a one-row data set of its own, to a new ReportTemplate's Import.
' Both LoadFolders methods clear their list and keep only the items of their own type from
' ReadStore. WriteStore goes the other way: it builds a string-column folder table and merges in
' each template's Export before writing the file with its schema.
#Region " Imports "

Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Xml.Serialization

Imports MIROVAN.DataAssetEngine.DataStore
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataReportEngine
Imports MIROVAN.UtilityLibrary

#End Region

Namespace DataReportDesigner

    ''' <summary>
    ''' Template record shown in a property grid, where the attributes on each property set its
    ''' label, category, editor and whether it is visible or read-only.
    ''' </summary>
    <Serializable()>
    Public Class ReportTemplate
        Inherits ReportDesignerElement

#Region " Class Objects "

        ''' <summary>
        ''' Links the template to its folder by the folder's GUID text; it travels in the row as
        ''' FolderGUID.
        ''' </summary>
        Private mFolderGUID As String
        Private mReportName As String
        Private mDescription As String
        Private mReference As String
        Private mNotes As String
        Private mReportEnabled As Boolean
        ''' <summary>
        ''' Kept as the enum here but carried as an integer when read back from a row.
        ''' </summary>
        Private mReportSource As ResourceSources
        Private mReportFile As String
        Private mReportText As String
        ''' <summary>
        ''' Not among the row items, so it is neither written to nor restored from the row data;
        ''' ReportFile is the stored file value.
        ''' </summary>
        Private mFileURI As DataURIBuilder
        Private mCreatedBy As String
        Private mModifiedBy As String
        Private mCreatedDate As Date
        Private mModifiedDate As Date


#End Region

#Region " Class Constructors "

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal eTrx As DataSource)
            MyBase.New(eTrx)
        End Sub

#End Region

#Region " Class Methods "

        ''' <summary>
        ''' Each key must match the name SetRowDataItems reads back. A property added to one list
        ''' but not the other is written without being restored, or read from a column that is never
        ''' filled.
        ''' </summary>
        Protected Overrides Sub GetRowDataItems()
            Items("ID") = ID
            Items("GUID") = GUID
            Items("FolderGUID") = FolderGUID
            Items("ReportName") = ReportName
            Items("Description") = Description
            Items("Reference") = Reference
            Items("Notes") = Notes
            Items("ReportEnabled") = ReportEnabled
            Items("ReportSource") = ReportSource
            Items("ReportFile") = ReportFile
            Items("ReportText") = ReportText
            Items("CreatedBy") = CreatedBy
            Items("ModifiedBy") = ModifiedBy
            Items("CreatedDate") = CreatedDate
            Items("ModifiedDate") = ModifiedDate
        End Sub

        ''' <summary>
        ''' Each read passes the property's current value as the second argument, so the call always
        ''' has a value of the property's own type to work from.
        ''' </summary>
        Protected Overrides Sub SetRowDataItems()
            ID = GetRowDataValue("ID", ID)
            GUID = GetRowDataValue("GUID", GUID)
            FolderGUID = GetRowDataValue("FolderGUID", FolderGUID)
            ReportName = GetRowDataValue("ReportName", ReportName)
            Description = GetRowDataValue("Description", Description)
            Reference = GetRowDataValue("Reference", Reference)
            Notes = GetRowDataValue("Notes", Notes)
            ReportEnabled = GetRowDataValue("ReportEnabled", ReportEnabled)
            ' The enum is passed as CInt and the result cast back with CType. For example, a
            ' current source whose integer value is 2 goes in as 2 and the returned integer comes
            ' back as a ResourceSources.
            ReportSource = CType(GetRowDataValue("ReportSource", CInt(ReportSource)), ResourceSources)
            ReportFile = GetRowDataValue("ReportFile", ReportFile)
            ReportText = GetRowDataValue("ReportText", ReportText)
            CreatedBy = GetRowDataValue("CreatedBy", CreatedBy)
            ModifiedBy = GetRowDataValue("ModifiedBy", ModifiedBy)
            CreatedDate = GetRowDataValue("CreatedDate", CreatedDate)
            ModifiedDate = GetRowDataValue("ModifiedDate", ModifiedDate)
        End Sub

        Public Function SelectByFolder(ByVal f As String) As Boolean
            Return True
        End Function

        Public Function SelectByFolder(ByVal f As Guid) As Boolean
            Return True
        End Function

        Public Function DeleteByFolder(ByVal f As Guid) As Boolean
            Return True
        End Function

        Public Function DeleteByFolder(ByVal f As String) As Boolean
            Return True
        End Function

#End Region

#Region " Class Properties "

#Region " Folder "

        ''' <summary>
        ''' Hidden from the grid; set in code to place the template in a folder.
        ''' </summary>
        <Browsable(False)>
        Public Property FolderGUID() As String
            Get
                Return mFolderGUID
            End Get
            Set(ByVal value As String)
                mFolderGUID = value
            End Set
        End Property

#End Region

#Region " Report Template "

        ''' <summary>
        ''' Overridden only to attach grid and XML attributes; the value itself is kept by the base
        ''' class.
        ''' </summary>
        <DisplayName("ID")>
        <[ReadOnly](True)>
        <Category("Report Template")>
        <Browsable(True)>
        <XmlAttribute()>
        <Description("The ID of the Report Template.")>
        Public Overrides Property ID As Integer
            Get
                Return MyBase.ID
            End Get
            Set(ByVal value As Integer)
                MyBase.ID = value
            End Set
        End Property

        ''' <summary>
        ''' Same pattern as ID: attributes here, storage in the base class.
        ''' </summary>
        <Description("The GUID of the Report Template.")>
        <[ReadOnly](True)>
        <XmlAttribute()>
        <Browsable(True)>
        <Category("Report Template")>
        <DisplayName("GUID")>
        Public Overrides Property GUID As String
            Get
                Return MyBase.GUID
            End Get
            Set(ByVal value As String)
                MyBase.GUID = value
            End Set
        End Property

        <Description("The Report Template Name.")>
        <Category("Report Template")>
        <DisplayName("Name")>
        Public Property ReportName() As String
            Get
                Return mReportName
            End Get
            Set(ByVal value As String)
                mReportName = value
            End Set
        End Property

        <DisplayName("Description")>
        <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))>
        <MaxLength(255)>
        <Description("The Report Template Description.")>
        <Category("Report Template")>
        Public Property Description() As String
            Get
                Return mDescription
            End Get
            Set(ByVal value As String)
                mDescription = value
            End Set
        End Property

        <DisplayName("Reference")>
        <Category("Report Template")>
        <Description("The Report Template Reference.")>
        Public Property Reference() As String
            Get
                Return mReference
            End Get
            Set(ByVal value As String)
                mReference = value
            End Set
        End Property

        <Description("The Report Template Notes.")>
        <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))>
        <Category("Report Template")>
        <DisplayName("Notes")>
        Public Property Notes() As String
            Get
                Return mNotes
            End Get
            Set(ByVal value As String)
                mNotes = value
            End Set
        End Property

        ''' <summary>
        ''' Plain flag stored in the row as ReportEnabled.
        ''' </summary>
        <Description("The Report Enabled option will include the Report in the Templates.")>
        <Category("Report Template")>
        <DisplayName("Enabled")>
        Public Property ReportEnabled() As Boolean
            Get
                Return mReportEnabled
            End Get
            Set(ByVal value As Boolean)
                mReportEnabled = value
            End Set
        End Property

        <DisplayName("Source")>
        <Category("Report Template")>
        <Description("The Report Template Source.")>
        Public Property ReportSource() As ResourceSources
            Get
                Return mReportSource
            End Get
            Set(ByVal value As ResourceSources)
                mReportSource = value
            End Set
        End Property

        ''' <summary>
        ''' Hidden from the grid. RefreshProperties.All makes the grid redraw every property when
        ''' this value changes.
        ''' </summary>
        <RefreshProperties(RefreshProperties.All)>
        <Browsable(False)>
        Public Property ReportFile() As String
            Get
                Return mReportFile
            End Get
            Set(ByVal value As String)
                mReportFile = value
            End Set
        End Property

        ''' <summary>
        ''' Grid-facing file location picked through a file-name editor with the given filter list.
        ''' XmlIgnore keeps it out of XML serialization, and it is not in the row items either.
        ''' </summary>
        <RefreshProperties(RefreshProperties.All)>
        <Description("The Location to the shared Report Template File.")>
        <Category("Report Template")>
        <DisplayName("Report File")>
        <Xml.Serialization.XmlIgnore()>
        <EditorAttribute(GetType(ContentConvertor.ContentFilenameEditor), GetType(UITypeEditor))>
        <FileDialogFilter("DRS files (*.drs)|*.drs|DRT files (*.drt)|*.drt|XML files (*.xml)|*.xml|All files (*.*)|*.*")>
        Public Property FileURI() As DataURIBuilder
            Get
                Return mFileURI
            End Get
            Set(ByVal value As DataURIBuilder)
                mFileURI = value
            End Set
        End Property

        ''' <summary>
        ''' Edited through ReportXMLEditor; kept in the row as ReportText.
        ''' </summary>
        <DisplayName("Report Text")>
        <Description("The Report Template Embedded Text RDL.")>
        <Category("Report Template")>
        <EditorAttribute(GetType(ReportXMLEditor), GetType(UITypeEditor))>
        Public Property ReportText() As String
            Get
                Return mReportText
            End Get
            Set(ByVal value As String)
                mReportText = value
            End Set
        End Property

#End Region

#Region " User Names "

        ''' <summary>
        ''' ReadOnly only locks the value in the property grid; code can still assign it, as
        ''' SetRowDataItems does.
        ''' </summary>
        <DisplayName("Created By")>
        <[ReadOnly](True)>
        <Category("User Names")>
        <Description("The User Name of the Creator of the Report Template.")>
        Public Property CreatedBy() As String
            Get
                Return mCreatedBy
            End Get
            Set(ByVal value As String)
                mCreatedBy = value
            End Set
        End Property

        <[ReadOnly](True)>
        <Category("User Names")>
        <DisplayName("Modified By")>
        <Description("The User Name of the Modifier of the Report Template.")>
        Public Property ModifiedBy() As String
            Get
                Return mModifiedBy
            End Get
            Set(ByVal value As String)
                mModifiedBy = value
            End Set
        End Property


#End Region

#Region " Time Stamps "

        ''' <summary>
        ''' Read-only in the grid, filled from the row by SetRowDataItems.
        ''' </summary>
        <Description("The Created Date of the Report Template.")>
        <Category("Time Stamps")>
        <DisplayName("Created Date")>
        <[ReadOnly](True)>
        Public Property CreatedDate() As Date
            Get
                Return mCreatedDate
            End Get
            Set(ByVal value As Date)
                mCreatedDate = value
            End Set
        End Property

        <Description("The Modified Date of the Report Template.")>
        <DisplayName("Modified Date")>
        <Category("Time Stamps")>
        <[ReadOnly](True)>
        Public Property ModifiedDate() As Date
            Get
                Return mModifiedDate
            End Get
            Set(ByVal value As Date)
                mModifiedDate = value
            End Set
        End Property

#End Region
#End Region

    End Class

    ''' <summary>
    ''' The XML root and type name match the "ReportTemplateFolder" table name that ReadStore looks
    ''' for and WriteStore creates.
    ''' </summary>
    <Serializable()>
    <XmlRoot("ReportTemplateFolder")>
    <XmlType("ReportTemplateFolder")>
    <DefaultPropertyAttribute("ID")>
    Public Class ReportTemplateFolder
        Inherits ReportFolder

#Region " Class Constructors "

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal eTrx As DataSource)
            MyBase.New(eTrx)
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Folder list for report templates, filled from the same store file as the templates.
    ''' </summary>
    <Serializable()>
    Public Class ReportTemplateFolders
        Inherits ReportFolders

#Region " Class Constructors "

        Public Sub New()
            MyBase.New()
        End Sub


        Public Sub New(ByVal oFolder As ReportTemplateFolder)

        End Sub

#End Region

#Region " Class Methods "

        Public Overrides Function LoadFolders(Optional ByVal strFileFolderURIFilter As String = "") As Boolean

            ' The filter names the template store file; its folders replace the list.
            Me.Clear()
            ' ReadStore returns folders and templates together; only the folders are kept here.
            ' When the file name is empty or the file is missing, the list ends up empty.
            For Each item As Object In ReportTemplates.ReadStore(strFileFolderURIFilter)
                If TypeOf item Is ReportTemplateFolder Then Me.Add(DirectCast(item, ReportTemplateFolder))
            Next
            Return True

        End Function

#End Region

    End Class

    ''' <summary>
    ''' List of templates that can be filled from, and saved to, the shared store file.
    ''' </summary>
    <Serializable()>
    Public Class ReportTemplates
        'OVERRIDE THE BASE COLLECTION
        Inherits EngineDataCollectionBase(Of ReportTemplate)

#Region " Class Constructors "

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal oEngine As ReportTemplate)

        End Sub

#End Region

#Region " Class Functions "

        Public Function LoadFolders(Optional ByVal strFileFolderURIFilter As String = "") As Boolean

            ' The filter names the template store file; its templates replace the list.
            Me.Clear()
            ' Folders in the same store are skipped, so a file holding only folders leaves this
            ' list empty.
            For Each item As Object In ReadStore(strFileFolderURIFilter)
                If TypeOf item Is ReportTemplate Then Me.Add(DirectCast(item, ReportTemplate))
            Next
            Return True

        End Function

        ''' <summary>
        ''' The folders and templates kept in the store file (none when there is no such file): a
        ''' data set with a row for each folder and each template.
        ''' </summary>
        Public Shared Function ReadStore(ByVal storeFile As String) As Object()
            Dim items As New List(Of Object)
            ' An empty name or a missing file gives an empty array rather than an error, which
            ' lets LoadFolders simply end with a cleared list.
            If String.IsNullOrEmpty(storeFile) OrElse Not IO.File.Exists(storeFile) Then Return items.ToArray()
            Dim store As New DataSet()
            ' Auto mode uses a schema stored in the file, as WriteStore writes one, and infers the
            ' columns from the data when there is none.
            store.ReadXml(storeFile, XmlReadMode.Auto)
            ' A store with no folder table, or no template table, just contributes nothing of that
            ' kind.
            If store.Tables.Contains("ReportTemplateFolder") Then
                For Each row As DataRow In store.Tables("ReportTemplateFolder").Rows
                    ' Missing columns or DBNull values come back from StoreText as Nothing, so
                    ' older or partial files still load.
                    items.Add(New ReportTemplateFolder() With {.GUID = StoreText(row, "GUID"), .ParentGUID = StoreText(row, "ParentGUID"), .FolderName = StoreText(row, "FolderName"), .Description = StoreText(row, "Description")})
                Next
            End If
            If store.Tables.Contains("ReportTemplate") Then
                Dim table As DataTable = store.Tables("ReportTemplate")
                For Each row As DataRow In table.Rows
                    ' Clone copies the table's columns but no rows, and ImportRow then adds just
                    ' this row with its values. Each template therefore imports a data set holding
                    ' only its own row. Example: a store with three template rows yields three
                    ' templates, each built from a one-row set.
                    Dim one As New DataSet()
                    one.Tables.Add(table.Clone())
                    one.Tables(0).ImportRow(row)
                    Dim template As New ReportTemplate()
                    template.Import(one)
                    items.Add(template)
                Next
            End If
            Return items.ToArray()
        End Function

        Friend Shared Function StoreText(ByVal row As DataRow, ByVal column As String) As String
            ' Returns Nothing when the column is absent or the cell is DBNull; otherwise the cell
            ' is converted with CStr.
            If Not row.Table.Columns.Contains(column) OrElse TypeOf row(column) Is DBNull Then Return Nothing
            Return CStr(row(column))
        End Function

        ''' <summary>
        ''' Writes the folders and templates to the store file.
        ''' </summary>
        Public Shared Sub WriteStore(ByVal storeFile As String, ByVal folders As ReportFolders, ByVal templates As ReportTemplates)
            ' The data set name becomes the root element of the written XML.
            Dim store As New DataSet("ReportTemplateStore")
            ' The folder table is created first, so it already exists when the template exports
            ' are merged in.
            AddFolderTable(store, "ReportTemplateFolder", folders)
            For Each template As ReportTemplate In templates
                ' Merge combines tables that share a name, so matching tables from successive
                ' template exports collect in the same table of the store.
                store.Merge(template.Export())
            Next
            ' WriteSchema puts the column definitions in the file, and ReadStore then reads them
            ' back in Auto mode.
            store.WriteXml(storeFile, XmlWriteMode.WriteSchema)
        End Sub

        ''' <summary>
        ''' Adds a table of the given name to the store with a row for each folder.
        ''' </summary>
        Friend Shared Sub AddFolderTable(ByVal store As DataSet, ByVal tableName As String, ByVal folders As ReportFolders)
            ' Tables.Add with a name that the store already holds throws, so this must run once
            ' per table name on a given store.
            Dim folderTable As DataTable = store.Tables.Add(tableName)
            ' All columns are text, matching the StoreText reads in ReadStore; their order also
            ' sets the order of values in Rows.Add below.
            For Each column As String In {"GUID", "ParentGUID", "FolderName", "Description"}
                folderTable.Columns.Add(column, GetType(String))
            Next
            For Each folder As ReportFolder In folders
                ' Values are given by position in the column order above: GUID, ParentGUID,
                ' FolderName, Description.
                folderTable.Rows.Add(folder.GUID, folder.ParentGUID, folder.FolderName, folder.Description)
            Next
        End Sub

        Public Function CloseConnections() As Boolean
            Return True
        End Function

#End Region

    End Class

End Namespace
