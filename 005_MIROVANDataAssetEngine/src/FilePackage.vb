' Builds a zip file from a list of file items, and exposes the package's metadata and last-run
' results as property-grid properties. Items enter through Load, which adds a file or each file of
' a folder. Save reads every included item into a DotNetZip archive and writes it to a given path;
' Execute runs Save on the name from GetZipFilename and then raises PackageExecuted. Save resets
' the run state, counters and times when it starts and records them as it goes, reporting through
' SetStatus, which replaces the ExecuteStatus and raises UpdateProgress. Cancel only sets a flag
' that Save checks between items, so it can be called from an UpdateProgress handler or from
' another thread.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataURIHelper
Imports MIROVAN.DataAssetEngine.Configuration
Imports InetTransfer = MIROVAN.DataEngine.Core.InetTransfer

<Serializable()> <LicenseProvider(GetType(CLicenseProvider))> Partial Public Class FilePackage
    Inherits EngineClassBase
#Region "  Structures  "
    Public Enum FolderLocations
        System_Temporary = 0
        Folder_Path = 1
    End Enum
#End Region
#Region "  Enums  "
    Public Shared FileExtension As String

#End Region
#Region "  Events  "
    ''' <summary>
    ''' Raised by Execute after Save returns, whether the run succeeded, failed or was cancelled,
    ''' because Save catches its own exceptions.
    ''' </summary>
    Public Event PackageExecuted As PackageExecutedEventHandler

    ''' <summary>
    ''' Raised from ReportProgress with the message, the bytes read so far, the items handled so far
    ''' and the included total.
    ''' </summary>
    <NonSerialized()> Public Event UpdateProgress As UpdateProgressEventHandler
#End Region
#Region "  Private and Internal Variables"

    <NonSerialized()> Private mWebTransfer As InetTransfer

    <NonSerialized()> Private mDataFileStream As DataFileStream
    ' Location
    Private mFileURI As DataFPKBuilderWrite

    ''' <summary>
    ''' Package folder, set through Location or LocationURI; relative item names are resolved
    ''' against it, and the zip file is written into it when it is a folder.
    ''' </summary>
    Private mLocation As String

    Private mbolPackaged As Boolean

    Private mdatPackageTime As Date

    Private mdatComplete As Date

    Private mtimeElapsed As TimeSpan

    Private mbolCancelled As Boolean

    Private mbolError As Boolean

    Private mbolSuccess As Boolean

    Private mbolInterrupted As Boolean

    ''' <summary>
    ''' Items added to the zip during the last Save; PackageCount returns it.
    ''' </summary>
    Private mintSuccess As Integer

    Private mintError As Integer

    Private mintWarning As Integer

    Private mintInterrupted As Integer

    ''' <summary>
    ''' Despite its name, holds the total bytes of item data read during the last Save, not a row
    ''' count.
    ''' </summary>
    Private mlngRowsProcessed As Long

    Private mFileItems As FileItems

    Private mstrFileSize As String

    <NonSerialized()> Private mMsg As FileVersion

    Private mExecuteStatus As ExecuteStatus

#End Region
#Region "Public Properties"

    Private _Name As String

    Private _Description As String

    Private _Reference As String

    Private _Organization As String

    Private _Copyright As String

    Private _Date As Date

    Private _Language As String

    Private _Region As String

    Private _Notes As String

    Private _Encrypted As Boolean

    Private mDataEncryption As DataEncryption

    ' ZIP Compression

    Private _CreateZIPCompression As Boolean

    Private _ZIPPassword As DataEncryption

    Private _Date1 As Date

    Private mstrPackageUser As String

    Private mTempFolders As FolderLocations

#End Region
#Region "  Public Properites  "

    <Category("File Package"), Description("The Name of the File Package."), DisplayName("Name")>
    Public Property Name As String
        Set(value As String)
            _Name = value
        End Set
        Get
            Return _Name
        End Get
    End Property
    <Category("File Package")> <Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> <Description("The Description of the File Package."), DisplayName("Description")>
    Public Property Description As String
        Set(value As String)
            _Description = value
        End Set
        Get
            Return _Description
        End Get
    End Property
    <Category("File Package"), Description("The Reference of the File Package."), DisplayName("Reference")>
    Public Property Reference As String
        Set(value As String)
            _Reference = value
        End Set
        Get
            Return _Reference
        End Get
    End Property
    <Category("File Package")> <Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> <Description("The Organization of the File Package.")>
    Public Property Organization As String
        Set(value As String)
            _Organization = value
        End Set
        Get
            Return _Organization
        End Get
    End Property
    <Category("File Package"), Description("The File Package Copyright."), DisplayName("Copyright")>
    Public Property Copyright As String
        Set(value As String)
            _Copyright = value
        End Set
        Get
            Return _Copyright
        End Get
    End Property
    <Category("File Package"), Description("The File Package Date."), DisplayName("Date")>
    Public Property [Date] As Date
        Set(value As Date)
            _Date = value
        End Set
        Get
            Return _Date
        End Get
    End Property
    <Category("File Package"), Description("The Language of the File Package."), DisplayName("Language"), System.ComponentModel.TypeConverter(GetType(DataReportEngine.LanguagesList))>
    Public Property Language As String
        Set(value As String)
            _Language = value
        End Set
        Get
            Return _Language
        End Get
    End Property
    <Category("File Package"), DisplayName("Region"), Description("The Region of the File Package."), System.ComponentModel.TypeConverter(GetType(DataReportEngine.RegionsList))>
    Public Property Region As String
        Set(value As String)
            _Region = value
        End Set
        Get
            Return _Region
        End Get
    End Property
    <Category("File Package")> <Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> <Description("The Notes of the File Package.")>
    Public Property Notes As String
        Set(value As String)
            _Notes = value
        End Set
        Get
            Return _Notes
        End Get
    End Property
    <Browsable(False)>
    Public Property Version As String
        Set(value As String)
        End Set
        Get

        End Get
    End Property
    <Xml.Serialization.XmlIgnore()> <Category("File Package"), Description("The File Package Version."), DisplayName("Version")>
    Public Property ReportVersion As FileVersion
        Set(value As FileVersion)
        End Set
        Get

        End Get
    End Property
    <Category("Data Security"), Description("The option to Encrypt the File Package."), DisplayName("Encrypted")>
    Public Property Encrypted As Boolean
        Set(value As Boolean)
            _Encrypted = value
        End Set
        Get
            Return _Encrypted
        End Get
    End Property

    <Category("Data Security"), Description("The File AES Encryption Password and Quality."), DisplayName("Encryption"), RefreshProperties(RefreshProperties.All)>
    Public Property Encryption As DataEncryption
        Set(value As DataEncryption)
            mDataEncryption = value
        End Set
        Get
            Return mDataEncryption
        End Get
    End Property
    <Category("Data Compression"), Description("The option to Compress the File Package."), DisplayName("Compressed")>
    Public Property ZIPCompressed As Boolean
        Set(value As Boolean)
            _CreateZIPCompression = value
        End Set
        Get
            Return _CreateZIPCompression
        End Get
    End Property
    <Category("Data Compression"), Description("The Password used for the ZIP File."), DisplayName("Password"), RefreshProperties(RefreshProperties.All)>
    Public Property ZIPPassword As DataEncryption
        Set(value As DataEncryption)
            _ZIPPassword = value
        End Set
        Get
            Return _ZIPPassword
        End Get
    End Property
    <Browsable(False)>
    Public Property Location As String
        Set(value As String)
            mLocation = value
        End Set
        Get
            Return mLocation
        End Get
    End Property
    <Xml.Serialization.XmlIgnore()> <Category("File Package"), Description("The URI Location of the File Package."), DisplayName("Location")> <Editor(GetType(PackageFileEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property LocationURI As DataFPKBuilderWrite
        Set(value As DataFPKBuilderWrite)
            ' The package's folder is the URI's file (a folder).
            mFileURI = value
            ' A Nothing URI also clears the folder, so GetZipFilename falls back to the temporary
            ' folder.
            mLocation = If(value Is Nothing, Nothing, value.File)
        End Set
        Get
            Return mFileURI
        End Get
    End Property
    <Category("Time Stamps"), Description("The Time and Date Stamp of the File Package."), DisplayName("Package Time"), [ReadOnly](True)>
    Public Property PackageTime As Date
        Set(value As Date)
            mdatPackageTime = value
        End Set
        Get
            Return mdatPackageTime
        End Get
    End Property
    <Category("User Names"), Description("The User Name of the File Package."), DisplayName("Package User"), [ReadOnly](True)>
    Public Property PackageUser As String
        Set(value As String)
            mstrPackageUser = value
        End Set
        Get
            Return mstrPackageUser
        End Get
    End Property
    <Category("Temporary Files"), Description("The Location for Temporary File Package Files for the Packaging Operation."), DisplayName("Location")>
    Public Property TempLocation As FolderLocations
        Set(value As FolderLocations)
            mTempFolders = value
        End Set
        Get
            Return mTempFolders
        End Get
    End Property
    <Category("File Package"), Description("The File Items of the File Package."), DisplayName("File Items")> <XmlArray("FileItems"), XmlArrayItem("FileItem", GetType(FileItem))> <Editor(GetType(ScreenCollectionEditor), GetType(System.Drawing.Design.UITypeEditor))> <Size(700, 600)> <Title("File Items")> <Unique("FileName")>
    Public Property FileItems As FileItems
        Set(value As FileItems)
            mFileItems = value
        End Set
        Get
            Return mFileItems
        End Get
    End Property
    <Browsable(False)> <Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property IsExecuting As Boolean
        Get
            ' Compares by reference (Is) with ExecuteStatus.Executing, which Save assigns when it
            ' starts; every SetStatus call then replaces mExecuteStatus with a new ExecuteStatus
            ' object.
            Return mExecuteStatus Is ExecuteStatus.Executing
        End Get
    End Property
    <Browsable(False)> <Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property Cancelled As Boolean
        Get
            Return mbolCancelled
        End Get
    End Property
    <Browsable(False)> <Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property HasExecuted As Boolean
        Get
            Return mbolPackaged
        End Get
    End Property
    <Browsable(False)> <Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property HasError As Boolean
        Get
            Return mbolError
        End Get
    End Property
    <Browsable(False)> <Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property HasWarning As Boolean
        Get
            Return mintWarning > 0
        End Get
    End Property
    <Category("Execution"), Description("The Execution Start Time of the File Package."), DisplayName("Start Time"), [ReadOnly](True), Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property StartTime As String
        Get
            ' Date.MinValue means no Save has run yet, so an empty string is shown instead of that
            ' date.
            Return If(mdatPackageTime = Date.MinValue, "", mdatPackageTime.ToString)
        End Get
    End Property
    <Category("Execution"), Description("The Execution Finish Time of the File Package."), DisplayName("Finish Time"), [ReadOnly](True), Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property FinishTime As String
        Get
            Return If(mdatComplete = Date.MinValue, "", mdatComplete.ToString)
        End Get
    End Property
    <Category("Execution"), Description("The Execution Time Elapsed for the File Package from Start to Finsh."), DisplayName("Elapsed Time"), [ReadOnly](True), System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter)), Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property ElapsedTime As TimeSpan
        Get
            Return mtimeElapsed
        End Get
    End Property
    <Browsable(False)> <Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property ExecuteStatus As ExecuteStatus
        Get
            Return mExecuteStatus
        End Get
    End Property
    <Browsable(False)> <Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property PackageCount As Integer
        Get
            Return mintSuccess
        End Get
    End Property
#End Region
#Region "Public Functions"

    Public Sub Cancel()
        ' Only sets the flag; Save checks it before each item and stops adding items, but still
        ' writes the zip with the items already added.
        mbolCancelled = True
    End Sub
#End Region
#Region "Public Operation Functions"

    ''' <summary>
    ''' Resets the item list and the result flags and counters, but leaves the times, the byte count
    ''' and the package user unchanged.
    ''' </summary>
    Public Sub Clear()
        ' The items and the last run's state.
        If mFileItems IsNot Nothing Then mFileItems.Clear()
        mbolPackaged = False : mbolCancelled = False : mbolError = False
        mintSuccess = 0 : mintError = 0 : mintWarning = 0
        ' With Nothing, IsExecuting is False and the ExecuteStatus property returns Nothing until
        ' the next Save.
        mExecuteStatus = Nothing
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Public Function GetIncludedCount() As Integer
        If mFileItems Is Nothing Then Return 0
        ' A package with no item list counts as 0 included items, which makes Save fail with its
        ' "includes no file" error.
        Return mFileItems.Where(Function(i) i.Included).Count()
    End Function

    ''' <summary>
    ''' Packages the included items into the package's zip file (GetZipFilename); False when none
    ''' is included or one can't be read.
    ''' </summary>
    Public Function Execute() As Boolean
        Save(GetZipFilename())
        RaiseEvent PackageExecuted(Me)
        ' A cancelled run leaves mbolPackaged False, so Execute returns False even though the zip
        ' was written.
        Return mbolPackaged AndAlso Not mbolError
    End Function

    Private Sub ReportProgress(ByVal message As String)
        ' The byte count is a Long, and CInt would overflow past Integer.MaxValue, so it is
        ' clamped first; for example, 3,000,000,000 bytes is reported as 2147483647.
        RaiseEvent UpdateProgress(Me, message, CInt(Math.Min(Integer.MaxValue, mlngRowsProcessed)), mintSuccess + mintError, GetIncludedCount())
    End Sub

    Private Function GetItemFileName(ByVal item As FileItem) As String
        ' A relative item name is taken from the package's folder.
        If Path.IsPathRooted(item.FileName) OrElse String.IsNullOrEmpty(mLocation) Then Return item.FileName
        Return Path.Combine(mLocation, item.FileName)
    End Function

    Private Function ReadItemData(ByVal item As FileItem) As Byte()
        ' Reads the whole file into memory; a missing or unreadable file throws, which Save's
        ' Catch turns into the error state.
        Return File.ReadAllBytes(GetItemFileName(item))
    End Function

    Private Sub SetStatus(ByVal code As ExecuteStatus.StatusCodes, ByVal message As String, ByVal source As String, ByVal current As Int32, ByVal total As Int32)
        ' Progress is an integer percentage: 3 of 8 items gives 300 \ 8 = 37. A total of 0 yields
        ' 0 instead of dividing by zero.
        mExecuteStatus = New ExecuteStatus() With {.Code = code, .Status = message, .Details = source, .Progress = If(total = 0, 0, current * 100 \ total), .Timestamp = Now}
        ' The source, usually the item or zip path, is preferred over the status text as the
        ' progress message.
        ReportProgress(If(String.IsNullOrEmpty(source), message, source))
    End Sub
#End Region
#Region "Public Time Stamp Functions"
#End Region
#Region "Public File Load and Save Functions"

    ''' <summary>
    ''' Whether the package's zip file (or the file or folder given) exists.
    ''' </summary>
    Public Function Exists() As Boolean
        Return Exists(GetZipFilename())
    End Function

    Public Function Exists(ByVal path As String) As Boolean
        If String.IsNullOrEmpty(path) Then Return False
        ' True for an existing file or an existing folder; an empty or Nothing path is False
        ' without touching the file system.
        Return File.Exists(path) OrElse Directory.Exists(path)
    End Function

    Public Function Exists(ByVal uri As Uri) As Boolean
        Return Exists(GetURI(uri))
    End Function

    ''' <summary>
    ''' The package's folder (its Location).
    ''' </summary>
    Public Function GetURI() As String
        Return mLocation
    End Function

    Public Function GetURI(ByVal uri As Uri) As String
        If uri Is Nothing Then Return Nothing
        ' A file URI becomes its local path; any other URI is passed on as its full string form.
        Return If(uri.IsFile, uri.LocalPath, uri.ToString)
    End Function

    Public Function GetURI(ByVal uri As Uri, ByVal fileName As String) As String
        Return Path.Combine(GetURI(uri), fileName)
    End Function

    ''' <summary>
    ''' Includes the files of the package's folder.
    ''' </summary>
    Public Sub Load()
        ' Loads from the package folder; with no folder set, the path is Nothing and no item is
        ' added.
        Load(GetURI())
    End Sub

    ''' <summary>
    ''' Includes the file, or each file of the folder, as an item of the package; a missing path
    ''' adds none.
    ''' </summary>
    Public Sub Load(ByVal path As String)
        If mFileItems Is Nothing Then mFileItems = New FileItems
        ' A folder contributes only its top-level files, not those of subfolders; a path that is
        ' neither a file nor a folder gives an empty list.
        Dim files As String() = If(Directory.Exists(path), Directory.GetFiles(path), If(File.Exists(path), {path}, New String() {}))
        For Each f As String In files
            Dim info As New FileInfo(f)
            ' Each file is appended as an included item under its full path, without checking for
            ' an existing item of the same file, so loading the same path twice lists its files
            ' twice.
            mFileItems.Add(New FileItem() With {.FileName = info.FullName, .Name = info.Name, .Extension = info.Extension, .Length = info.Length,
                                                .Included = True, .DateCreatedUTC = info.CreationTimeUtc, .DateModifiedUTC = info.LastWriteTimeUtc})
        Next
    End Sub

    Public Sub Load(ByVal uri As Uri)
        Load(GetURI(uri))
    End Sub
#End Region
#Region "Public Save Functions"

    Public Sub Save()
        Save(GetZipFilename())
    End Sub

    ''' <summary>
    ''' Writes the included items into a zip file at the path (DotNetZip), under the ZIP password
    ''' where one is set.
    ''' </summary>
    Public Sub Save(ByVal path As String)
        ' Resets every result field before the run, so the properties describe only this call.
        mdatPackageTime = Now : mdatComplete = Date.MinValue
        mbolPackaged = False : mbolCancelled = False : mbolError = False
        mintSuccess = 0 : mintError = 0 : mintWarning = 0 : mlngRowsProcessed = 0
        mExecuteStatus = ExecuteStatus.Executing
        Dim total As Integer = GetIncludedCount()
        Try
            ' Thrown inside the Try so that an empty package ends in the same error state as a
            ' failed read.
            If total = 0 Then Throw New InvalidOperationException("The File Package includes no file.")
            Using zip As New Ionic.Zip.ZipFile()
                ' With compression off, entries are stored uncompressed; otherwise DotNetZip's
                ' default level applies.
                If Not _CreateZIPCompression Then zip.CompressionLevel = Ionic.Zlib.CompressionLevel.None
                ' A password is applied only when one is set and non-empty; otherwise the archive
                ' is unprotected.
                If _ZIPPassword IsNot Nothing AndAlso Not String.IsNullOrEmpty(_ZIPPassword.Password) Then zip.Password = _ZIPPassword.Password
                For Each item As FileItem In mFileItems.Where(Function(i) i.Included)
                    If mbolCancelled Then Exit For
                    Dim data As Byte() = ReadItemData(item)
                    ' The entry name is the bare file name, so items keep no folder structure
                    ' inside the zip.
                    zip.AddEntry(System.IO.Path.GetFileName(GetItemFileName(item)), data)
                    mintSuccess += 1
                    mlngRowsProcessed += data.Length
                    ' Progress is reported after each item, so an UpdateProgress handler runs
                    ' synchronously here and may call Cancel before the next item.
                    SetStatus(ExecuteStatus.StatusCodes.Information, "Executing", item.FileName, mintSuccess, total)
                Next
                ' Runs after the loop whether or not it ended early, so a cancelled run still
                ' writes a partial zip.
                zip.Save(path)
            End Using
            mbolPackaged = Not mbolCancelled
            mstrPackageUser = Environment.UserName
            ' Ends with a Cancel or OK status, whose progress is based on the items actually
            ' added.
            SetStatus(If(mbolCancelled, ExecuteStatus.StatusCodes.Cancel, ExecuteStatus.StatusCodes.OK), If(mbolCancelled, "Cancelled", "Completed"), path, mintSuccess, total)
        Catch ex As Exception
            ' Any exception, including an empty package, an unreadable item or an unwritable path,
            ' lands here; items already counted in mintSuccess stay counted.
            mbolError = True
            mintError += 1
            SetStatus(ExecuteStatus.StatusCodes.Error, ex.Message, path, mintSuccess, total)
        End Try
        mdatComplete = Now
        ' The finish time and elapsed time are set on success, cancellation and failure alike.
        mtimeElapsed = mdatComplete - mdatPackageTime
    End Sub

    Public Sub Save(ByVal uri As Uri)
        Save(GetURI(uri))
    End Sub
#End Region
#Region "Public Query Type Functions"

    Public Function IsValidURI() As Boolean
        Return Exists(GetURI())
    End Function

    Public Function GetPackageName() As String
        ' Falls back to "FilePackage" when no name is set, and passes either name through
        ' NormalizeFileName.
        Return NormalizeFileName(If(String.IsNullOrEmpty(_Name), "FilePackage", _Name))
    End Function

    ''' <summary>
    ''' The package's zip file: its name in its folder, or in the temporary folder where it has none.
    ''' </summary>
    Public Function GetZipFilename() As String
        ' Uses the temporary folder when no location is set or the location is an existing file;
        ' for example, Name "Q1/Report" with no location gives "<temp>\Q1_Report.zip".
        Dim folder As String = If(String.IsNullOrEmpty(mLocation) OrElse File.Exists(mLocation), Path.GetTempPath(), mLocation)
        Return Path.Combine(folder, GetPackageName() & ".zip")
    End Function

    ''' <summary>
    ''' The name with each character a file name can't hold replaced by "_".
    ''' </summary>
    Public Function NormalizeFileName(ByVal fileName As String) As String
        If fileName Is Nothing Then Return Nothing
        ' Replaces each character that Path.GetInvalidFileNameChars lists, path separators
        ' included, with an underscore.
        For Each c As Char In Path.GetInvalidFileNameChars()
            fileName = fileName.Replace(c, "_"c)
        Next
        Return fileName
    End Function
#End Region

End Class

''' <summary>
''' The UITypeEditor that the Editor attribute on LocationURI names for editing the package location
''' in a property grid.
''' </summary>
<LicenseProvider(GetType(CLicenseProvider))> Public Class PackageFileEditor
#Region "Public Functions"
    Inherits System.Drawing.Design.UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) _
        As UITypeEditorEditStyle

    End Function

    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, _
        ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

    End Function
#End Region

End Class
