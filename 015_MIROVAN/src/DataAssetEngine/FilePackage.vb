' Defines a serializable file package made of descriptive metadata, security and compression
' options, a location, a temporary-folder choice and a collection of file items, all shown in a
' property grid through Category, Description, DisplayName and editor or converter attributes. Two
' serializers see different members. NonSerialized keeps the marked fields and the progress event
' out of binary serialization. XmlIgnore drops the runtime execution properties, ReportVersion and
' LocationURI from XML. Browsable(False) hides the Version and Location strings and the execution
' flags from the grid. PackageFileEditor, at the end of the file, is the grid editor wired to
' LocationURI.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.IO
Imports MIROVAN.DataAssetEngine.Configuration
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataURIHelper
Imports MIROVAN.UtilityLibrary
Imports System.Xml.Serialization

Namespace DataAssetEngine

    ''' <summary>
    ''' Serializable puts every field declared here without NonSerialized into the binary graph,
    ''' including dataUri and the fpk timing and counter fields.
    ''' </summary>
    <Serializable()> Public Class FilePackage
        Inherits EngineClassBase

#Region " Class "

        ''' <summary>
        ''' NonSerialized leaves these runtime helpers out of the binary graph, so after
        ''' deserialization they are Nothing until assigned again.
        ''' </summary>
        <NonSerialized()> Private mgrDownload As DataEngine.Core.InetTransfer
        <NonSerialized()> Private streamPackageFile As DataEngine.Core.DataFileStream
        ''' <summary>
        ''' Backs LocationURI. It is kept in binary serialization, but the property carries
        ''' XmlIgnore, so it is not written to XML.
        ''' </summary>
        Private dataUri As DataURIHelper.DataFPKBuilderWrite
        Private fpkName As String
        Private fpkHasExecuted As Boolean
        Private fpkStartTime As Date
        Private fpkFinishTime As Date
        Private fpkElapsedTime As TimeSpan
        Private fpkCancelled As Boolean
        Private fpkHasError As Boolean
        Private fpkHasWarning As Boolean
        Private fpkExecuting As Boolean
        Private fpkFileCount As Integer
        Private fpkFileIndex As Integer
        Private fpkFileNumber As Integer
        Private fpkFileSize As Integer
        Private fpkPackageSize As Long
        ''' <summary>
        ''' Backs FileItems, which XmlArray and XmlArrayItem write as a FileItems element holding
        ''' one FileItem element per entry.
        ''' </summary>
        Private fpkFileItems As FileItems
        Private fpkIsExecuting As String
        ''' <summary>
        ''' Backs ReportVersion. With NonSerialized here and XmlIgnore on the property, the version
        ''' object survives neither binary nor XML serialization.
        ''' </summary>
        <NonSerialized()> Private fpkFileVersion As MIROVAN.UtilityLibrary.FileVersion
        Private fpkExecuteStatus As ExecuteStatus
        ''' <summary>
        ''' Shared and writable, so a change here applies to every FilePackage in the process.
        ''' </summary>
        Public Shared FileExtension As String = ".fpk"
        ''' <summary>
        ''' This event has no NonSerialized, so binary serialization carries its handler delegates,
        ''' and the objects they point to, along with the package.
        ''' </summary>
        Public Event PackageExecuted(ByVal sender As Object)
        ''' <summary>
        ''' NonSerialized on an event applies to its backing delegate field, so UpdateProgress
        ''' subscribers are left out of binary serialization.
        ''' </summary>
        <NonSerialized()> Public Event UpdateProgress(ByVal sender As Object, ByVal filename As String, ByVal filesize As Integer, ByVal filenumber As Integer, ByVal filecount As Integer)

#End Region

#Region " Constructor(s) "

        ''' <summary>
        ''' XmlSerializer requires this public parameterless constructor to build a package when
        ''' reading.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

#End Region

#Region " Name "

        <Category("File Package"), _
         Description("The Name of the File Package."), _
         DisplayName("Name")> Public Property Name() As String
            Get
                Return Me.fpkName
            End Get
            Set(ByVal Value As String)
                Me.fpkName = Value
            End Set
        End Property

#End Region

#Region " Description "

        ''' <summary>
        ''' Auto-implemented. MultiLineTextEditor lets the grid edit it as multi-line text, and
        ''' Organization and Notes use the same editor.
        ''' </summary>
        <Category("File Package"), _
         Description("The Description of the File Package."), _
         DisplayName("Description"), _
         Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> Public Property Description() As String

#End Region

#Region " Reference "

        <Category("File Package"), _
         Description("The Reference of the File Package."), _
         DisplayName("Reference")> Public Property Reference() As String

#End Region

#Region " Organization "

        <Category("File Package"), _
         Description("The Organization of the File Package."), _
         Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> Public Property Organization() As String

#End Region

#Region " Copyright "

        <Category("File Package"), _
         Description("The File Package Copyright."), _
         DisplayName("Copyright")> Public Property Copyright() As String

#End Region

#Region " Date "

        ''' <summary>
        ''' The brackets are needed because Date is a Visual Basic keyword, and XmlSerializer still
        ''' uses Date as the element name.
        ''' </summary>
        <Category("File Package"), _
         Description("The File Package Date."), _
         DisplayName("Date")> Public Property [Date]() As Date

#End Region

#Region " Language "

        ''' <summary>
        ''' The grid asks the LanguagesList TypeConverter for this property's values, and Region
        ''' uses RegionsList the same way.
        ''' </summary>
        <Category("File Package"), _
         Description("The Language of the File Package."), _
         DisplayName("Language"), _
         TypeConverter(GetType(LanguagesList))> Public Property Language() As String

#End Region

#Region " Region "

        <Category("File Package"), _
         Description("The Region of the File Package."), _
         DisplayName("Region"), _
         TypeConverter(GetType(RegionsList))> Public Property Region() As String

#End Region

#Region " Notes "

        <Category("File Package"), _
         Description("The Notes of the File Package."), _
         Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> Public Property Notes() As String

#End Region

#Region " Version "

        ''' <summary>
        ''' Hidden from the grid but not marked XmlIgnore, so it takes part in XML serialization,
        ''' unlike ReportVersion.
        ''' </summary>
        <Browsable(False)> Public Property Version() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        <Category("File Package"), _
         Description("The File Package Version."), _
         DisplayName("Version"), _
         XmlIgnore()> Public Property ReportVersion() As MIROVAN.UtilityLibrary.FileVersion
            Get
                Return Me.fpkFileVersion
            End Get
            Set(ByVal Value As MIROVAN.UtilityLibrary.FileVersion)
                Me.fpkFileVersion = Value
            End Set
        End Property

#End Region

#Region " Encrypted "

        <Category("Data Security"), _
         Description("The option to Encrypt the File Package."), _
         DisplayName("Encrypted")> Public Property Encrypted() As Boolean

#End Region

#Region " Encryption "

        ''' <summary>
        ''' RefreshProperties.All makes the grid re-read every property after this one changes, so
        ''' dependent values are redrawn.
        ''' </summary>
        <Category("Data Security"), _
         Description("The File AES Encryption Password and Quality."), _
         DisplayName("Encryption"), _
         RefreshProperties(RefreshProperties.All)> Public Property Encryption() As DataEncryption

#End Region

#Region " Compression "

        <Category("Data Compression"), _
         Description("The option to Compress the File Package."), _
         DisplayName("Compressed")> Public Property ZIPCompressed() As Boolean

#End Region

#Region " Password "

        ''' <summary>
        ''' Typed DataEncryption like Encryption, with the same full grid refresh on change.
        ''' </summary>
        <Category("Data Compression"), _
         Description("The Password used for the ZIP File."), _
         DisplayName("Password"), _
         RefreshProperties(RefreshProperties.All)> Public Property ZIPPassword() As DataEncryption

#End Region

#Region " Location "

        ''' <summary>
        ''' Same arrangement as Version: it is invisible in the grid and included in XML, while the
        ''' typed LocationURI is excluded from XML.
        ''' </summary>
        <Browsable(False)> Public Property Location() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        ''' <summary>
        ''' The grid edits this property through PackageFileEditor.
        ''' </summary>
        <Category("File Package"), _
         Description("The URI Location of the File Package."), _
         DisplayName("Location"), _
         Editor(GetType(PackageFileEditor), GetType(UITypeEditor)), _
         XmlIgnore()> Public Property LocationURI() As DataFPKBuilderWrite
            Get
                Return Me.dataUri
            End Get
            Set(ByVal Value As DataFPKBuilderWrite)
                Me.dataUri = Value
            End Set
        End Property

#End Region

#Region " Package Time "

        ''' <summary>
        ''' ReadOnly(True) only blocks editing in the grid. The auto-property still has a setter, so
        ''' code and XmlSerializer can assign it, and PackageUser works the same way.
        ''' </summary>
        <Category("Time Stamps"), _
         Description("The Time and Date Stamp of the File Package."), _
         DisplayName("Package Time"), _
         [ReadOnly](True)> Public Property PackageTime() As Date

#End Region

#Region " Package User "

        <Category("User Names"), _
         Description("The User Name of the File Package."), _
         DisplayName("Package User"), _
         [ReadOnly](True)> Public Property PackageUser() As String

#End Region

#Region " Folder Locations "

        ''' <summary>
        ''' The members have no explicit values, so System_Temporary is 0 and Folder_Path is 1, and
        ''' a TempLocation that was never set reads as System_Temporary.
        ''' </summary>
        Public Enum FolderLocations
            System_Temporary
            Folder_Path
        End Enum

        <Category("Temporary Files"), _
         Description("The Location for Temporary File Package Files for the Packaging Operation."), _
         DisplayName("Location")> Public Property TempLocation() As FolderLocations

#End Region

#Region " File Items "

        <Category("File Package"), _
         Description("The File Items of the File Package."), _
         DisplayName("File Items"), _
         Title("File Items"), _
         XmlArray("FileItems"), _
         XmlArrayItem("FileItem", GetType(FileItem)), _
         Unique("FileName"), _
         Size(700, 600)> Public Property FileItems() As FileItems
            Get
                Return Me.fpkFileItems
            End Get
            Set(ByVal Value As FileItems)
                Me.fpkFileItems = Value
            End Set
        End Property

#End Region

#Region " Execute Status "

        ''' <summary>
        ''' Browsable(False) hides these runtime flags from the grid and XmlIgnore keeps them out of
        ''' XML. Being read-only, they could not be read back from XML in any case.
        ''' </summary>
        <Browsable(False), XmlIgnore()> Public ReadOnly Property IsExecuting() As Boolean
            Get
                Return True
            End Get
        End Property

        <Browsable(False), XmlIgnore()> Public ReadOnly Property Cancelled() As Boolean
            Get
                Return True
            End Get
        End Property

        <Browsable(False), XmlIgnore()> Public ReadOnly Property HasExecuted() As Boolean
            Get
                Return True
            End Get
        End Property

        <Browsable(False), XmlIgnore()> Public ReadOnly Property HasError() As Boolean
            Get
                Return True
            End Get
        End Property

        <Browsable(False), XmlIgnore()> Public ReadOnly Property HasWarning() As Boolean
            Get
                Return True
            End Get
        End Property

#End Region

#Region " Starting Time "

        ''' <summary>
        ''' Display-only in the grid because it is getter-only and marked ReadOnly, and XmlIgnore
        ''' keeps it out of XML. FinishTime follows the same pattern.
        ''' </summary>
        <Category("Execution"), _
         Description("The Execution Start Time of the File Package."), _
         DisplayName("Start Time"), _
         [ReadOnly](True), _
         XmlIgnore()> Public ReadOnly Property StartTime() As String
            Get
                Return Nothing
            End Get
        End Property

#End Region

#Region " Finishing Time "

        <Category("Execution"), _
         Description("The Execution Finish Time of the File Package."), _
         DisplayName("Finish Time"), _
         [ReadOnly](True), _
         XmlIgnore()> Public ReadOnly Property FinishTime() As String
            Get
                Return Nothing
            End Get
        End Property

#End Region

#Region " Elapsed Time "

        ''' <summary>
        ''' ExpandableObjectConverter lets the grid expand the TimeSpan into its component
        ''' properties. Return Nothing in a TimeSpan getter yields TimeSpan.Zero.
        ''' </summary>
        <Category("Execution"), _
         Description("The Execution Time Elapsed for the File Package from Start to Finsh."), _
         DisplayName("Elapsed Time"), _
         [ReadOnly](True), _
         XmlIgnore(), _
         TypeConverter(GetType(ExpandableObjectConverter))> Public ReadOnly Property ElapsedTime() As TimeSpan
            Get
                Return Nothing
            End Get
        End Property

#End Region

#Region " Execute Status "

        <Browsable(False), XmlIgnore()> Public ReadOnly Property ExecuteStatus() As ExecuteStatus
            Get
                Return Nothing
            End Get
        End Property

#End Region

#Region " Package Count "

        ''' <summary>
        ''' In Visual Basic, Return Nothing in an Integer member yields 0, and GetIncludedCount
        ''' returns 0 the same way.
        ''' </summary>
        <Browsable(False), XmlIgnore()> Public ReadOnly Property PackageCount() As Integer
            Get
                Return Nothing
            End Get
        End Property

#End Region

#Region " Cancel "

        Public Sub Cancel()

        End Sub

#End Region

#Region " Clear "

        Public Sub Clear()

        End Sub

#End Region

#Region " Dispose "

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        End Sub

#End Region

#Region " Counters "

        Public Function GetIncludedCount() As Integer
            Return Nothing
        End Function

#End Region

#Region " Execute "

        ''' <summary>
        ''' Callers outside the class see only this parameterless Execute, because the overload
        ''' taking an Action string is Private.
        ''' </summary>
        Public Function Execute() As Boolean
            Return True
        End Function

        Private Sub Execute(ByVal Action As String)

        End Sub

#End Region

#Region " Get File Name "

        Private Function GetFileName(ByVal item As FileItem) As String
            Return Nothing
        End Function

#End Region

#Region " Get File Data "

        Private Function GetFileData(ByVal item As FileItem) As Byte()
            Return Nothing
        End Function

#End Region

#Region " --- Notifications --- "

#Region " Package Progress "

        Private Sub Notify(ByVal code As ExecuteStatus.StatusCodes, ByVal process As String, ByVal subprocess As String, ByVal x As Integer, ByVal y As Integer)

        End Sub

#End Region

#End Region

#Region " Exists "

        ''' <summary>
        ''' Exists takes no argument, a String location or a Uri. A literal Nothing argument fits
        ''' both the String and Uri forms equally well, so Visual Basic reports the call as
        ''' ambiguous, and Load and Save behave the same way.
        ''' </summary>
        Public Function Exists() As Boolean
            Return True
        End Function

#End Region

#Region " File Exists "

        Public Function Exists(ByVal location As String) As Boolean
            Return True
        End Function

#End Region

#Region " URI Exists "

        Public Function Exists(ByVal location As Uri) As Boolean
            Return True
        End Function

#End Region

#Region " Get Package URI "

        ''' <summary>
        ''' GetURI is overloaded to take no argument, a Uri, or a Uri plus a name. These forms
        ''' differ in parameter count, so they never conflict.
        ''' </summary>
        Public Function GetURI() As String
            Return Nothing
        End Function

#End Region

#Region " Get URI "

        Public Function GetURI(ByVal location As Uri) As String
            Return Nothing
        End Function

        Public Function GetURI(ByVal location As Uri, ByVal Name As String) As String
            Return Nothing
        End Function

#End Region

#Region " Load File Package "

        ''' <summary>
        ''' Load and Save mirror each other: each has a parameterless form and forms taking the
        ''' location as a String or a Uri.
        ''' </summary>
        Public Sub Load()

        End Sub

        Public Sub Load(ByVal location As String)

        End Sub

        Public Sub Load(ByVal location As Uri)

        End Sub

#End Region

#Region " Save File Package "

        Public Sub Save()

        End Sub

        Public Sub Save(ByVal location As String)

        End Sub

        Public Sub Save(ByVal location As Uri)

        End Sub

#End Region

#Region " Is Valid URI "

        Public Function IsValidURI() As Boolean
            Return True
        End Function

#End Region

#Region " Get Package Name "

        Public Function GetPackageName() As String
            Return Nothing
        End Function

#End Region

#Region " Get Package Zip Name "

        Public Function GetZipFilename() As String
            Return Nothing
        End Function

#End Region

#Region " Normalize File Name "

        Public Function NormalizeFileName(ByVal filename As String) As String
            Return Nothing
        End Function

#End Region

    End Class

    ''' <summary>
    ''' The grid calls GetEditStyle to decide how to offer editing for LocationURI, and calls
    ''' EditValue when the user starts an edit.
    ''' </summary>
    Public Class PackageFileEditor
        Inherits UITypeEditor

        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return Nothing
        End Function

        ''' <summary>
        ''' Receives the property's current value and a service provider for grid services, and the
        ''' grid assigns the returned object back to the property.
        ''' </summary>
        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
                                            ByVal provider As System.IServiceProvider, _
                                            ByVal value As Object) As Object
            Return Nothing
        End Function

    End Class

End Namespace
