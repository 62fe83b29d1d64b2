Imports System.IO
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports MIROVAN.DataURIHelper

Namespace DataEngine.Core

    ''' <summary>
    ''' The Data File Class for a Data Source Data File.
    ''' </summary>
    <Serializable()> _
    Public Class DataFile

        Public Enum DataSources
            Data_File
            Data_Directory
        End Enum

        Public Enum DataTypes
            Data_None
            Data_XML
            Data_CSV
            Data_JSon
            Data_XLS
            Data_XLSX
        End Enum

        Private fileSource As DataSources
        Private fileType As DataTypes
        Private fileUri As DataURIBuilder
        Private fileExt As String
        Private schemaExt As String
        Private filePath As String
        Private uriPath As String
        Private fileIsLocal As Boolean
        <NonSerialized()> Private instanceOpens As Integer

        ''' <summary>
        ''' This count is shared by every DataFile, so it counts Open calls across all instances,
        ''' not per file.
        ''' </summary>
        Private Shared openFiles As Integer


        ''' <summary>
        ''' Constructor.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub


        ''' <summary>
        ''' Constructor.
        ''' </summary>
        Public Sub New(ByVal path As Uri)
            ' Opening through the constructor raises the shared count, so an instance built this
            ' way needs a matching Close.
            Open(path)
        End Sub


        ''' <summary>
        ''' Constructor.
        ''' </summary>
        Public Sub New(ByVal fpath As String)
            Open(fpath)
        End Sub


        ''' <summary>
        ''' Constructor.
        ''' </summary>
        Public Sub New(ByVal type As DataTypes, ByVal path As Uri)
            ' This constructor does not call Open. openFiles is not raised and filePath stays
            ' Nothing, so IsOpen is False until Open() is called.
            fileSource = DataSources.Data_File
            fileType = type
            Me.fileUri = New DataURIBuilder(path)
        End Sub


        ''' <summary>
        ''' Constructor.
        ''' </summary>
        Public Sub New(ByVal type As DataTypes, ByVal fpath As String)
            fileSource = DataSources.Data_File
            fileType = type
            Open(fpath)
        End Sub


        ''' <summary>
        ''' Gets the Number of Open Data Files for the Data Source.
        ''' </summary>
        <Browsable(False), XmlIgnore()>
        Public Shared ReadOnly Property OpenFileConnections As Integer
            Get
                Return openFiles
            End Get
        End Property


        ''' <summary>
        ''' Gets or Sets the Data File Extension for the Data Source.
        ''' </summary>
        <Browsable(False)>
        Public Property DataFileExt As String
            Get
                Return fileExt
            End Get
            Set(ByVal ext As String)
                fileExt = ext
            End Set
        End Property


        ''' <summary>
        ''' Gets or Sets the Schema File Extension for the Data Source.
        ''' </summary>
        <Browsable(False)>
        Public Property SchemaFileExt As String
            Get
                Return schemaExt
            End Get
            Set(ByVal ext As String)
                schemaExt = ext
            End Set
        End Property


        ''' <summary>
        ''' Gets or Sets the Data Source File Source.
        ''' </summary>
        <Category("Data File"),
         Description("The Data Source for the Data File."), _
         DisplayName("Data Source")>
        Public Property DataSource As DataSources
            Get
                Return fileSource
            End Get
            Set(ByVal source As DataSources)
                fileSource = source
            End Set
        End Property


        ''' <summary>
        ''' Gets or Sets the Data Source File Type.
        ''' </summary>
        <Category("Data File"),
         Description("The Data Type for the Data Source."), _
         DisplayName("Data Type")>
        Public Property DataType As DataTypes
            Get
                Return fileType
            End Get
            Set(ByVal pType As DataTypes)
                fileType = pType
            End Set
        End Property


        ''' <summary>
        ''' Gets or Sets the Path of the Data Source File.
        ''' </summary>
        <Category("Data File"),
         Description("The Path for the Data File."), _
         DisplayName("Path")>
        Public Property Path As String
            Get
                Return filePath
            End Get
            Set(ByVal pName As String)
                filePath = pName
            End Set
        End Property


        ''' <summary>
        ''' Gets or Sets the Data Source URI.
        ''' </summary>
        <Category("Data File"),
         Description("The URI of the Data File."), _
         DisplayName("Data URI")>
        Public Property DataURI() As DataURIBuilder
            Get
                Return fileUri
            End Get
            Set(ByVal uriValue As DataURIBuilder)
                Me.fileUri = uriValue
            End Set
        End Property


        ''' <summary>
        ''' Gets the Name of the Data Source File.
        ''' </summary>
        <Category("Data File"),
         Description("Gets the Name of the Data Source File."), _
         DisplayName("Name"), _
         [ReadOnly](True)>
        Public ReadOnly Property Name() As String
            Get
                ' DataURI must be set. With fileUri Nothing, this and the two properties below
                ' throw NullReferenceException.
                Return DataURI.Fragment
            End Get
        End Property


        ''' <summary>
        ''' Gets the Location of the Data Source File.
        ''' </summary>
        <Category("Data File"),
         Description("Gets the Location of the Data Source File."), _
         DisplayName("Location"), _
         [ReadOnly](True)>
        Public ReadOnly Property Location() As String
            Get
                Return DataURI.Path
            End Get
        End Property


        ''' <summary>
        ''' Gets the local Path Name of the Data Source File.
        ''' </summary>
        <Category("Data File"),
         Description("Gets the local Path Name of the Data Source URI."), _
         DisplayName("Path Name"), _
         [ReadOnly](True)>
        Public ReadOnly Property PathName() As String
            Get
                ' Location and Name are joined with no separator added.
                Return (Location & Name)
            End Get
        End Property


        ''' <summary>
        ''' Gets or Sets the XML Schema File Name and Path.
        ''' </summary>
        <Category("Data File"),
         Description("The Schema File Name and Path of the XSD File."), _
         DisplayName("Schema File")>
        Public Property SchemaFile() As String
            Get
                ' The extension is appended when missing. With uriPath "data" and schemaExt
                ' ".xsd" this returns "data.xsd", and a value that already ends in ".xsd" is
                ' returned as it is.
                If String.IsNullOrEmpty(schemaExt) OrElse uriPath Is Nothing OrElse
                   Not uriPath.EndsWith(schemaExt, StringComparison.OrdinalIgnoreCase) Then Return (uriPath & schemaExt)
                Return uriPath
            End Get
            Set(ByVal xsdFile As String)
                uriPath = xsdFile
            End Set
        End Property


        ''' <summary>
        ''' Gets the Open Status of the Data Source File.
        ''' </summary>
        <Category("Data File"),
         Description("True if the Data Source File is Open."), _
         DisplayName("Is Open"), _
         [ReadOnly](True)>
        Public ReadOnly Property IsOpen As Boolean
            Get
                ' This uses the open count of this instance only. It also requires the URI text to
                ' begin with filePath.
                IsOpen = ((0 < instanceOpens) AndAlso filePath IsNot Nothing AndAlso fileUri IsNot Nothing AndAlso
                          (Not (String.IsNullOrEmpty(filePath))) AndAlso ((0 = fileUri.ToString.IndexOf(filePath))))
            End Get
        End Property


        ''' <summary>
        ''' Gets the File Condition of the Data Source File.
        ''' </summary>
        <Category("Data File"),
         Description("True if the Data Source URI is a local File."), _
         DisplayName("Is File"), _
         [ReadOnly](True)>
        Public ReadOnly Property IsFile() As Boolean
            Get
                ' fileUri must be set before this is read. IsValid checks fileUri for Nothing
                ' first, but this property does not.
                Return DataURIHelper.DataURIIsFile(fileUri.ToString)
            End Get
        End Property


        ''' <summary>
        ''' Returns the validity of the File.
        ''' </summary>
        <Browsable(False), XmlIgnore()>
        Public ReadOnly Property IsValid() As Boolean
            Get
                IsValid = fileUri IsNot Nothing AndAlso DataURIIsFile(fileUri.ToString)
            End Get
        End Property


        ''' <summary>
        ''' Gets the data file length
        ''' </summary>
        ''' <returns>File length</returns>
        <Browsable(False)>
        Public ReadOnly Property Length() As Long
            Get

            End Get
        End Property


        ''' <summary>
        ''' Gets the File Date Time.
        ''' </summary>
        <Category("Data File"),
         Description("The Date Stamp of the Data Source File if Local."), _
         DisplayName("Data Date Stamp"), _
         [ReadOnly](True)>
        Public ReadOnly Property DateStamp() As Date
            Get
                Return Nothing
            End Get
        End Property


        ''' <summary>
        ''' Opens the Data Source File.
        ''' </summary>
        Public Sub Open(ByVal path As String)
            filePath = path
            fileUri = New DataURIBuilder(filePath)
            ' Each call adds one even when this instance is already open, so every Open needs its
            ' own Close. For example, two Opens and one Close leave a count of 1.
            openFiles = openFiles + 1
            instanceOpens = instanceOpens + 1
        End Sub


        ''' <summary>
        ''' Opens the Data Source File.
        ''' </summary>
        Public Sub Open(ByVal path As Uri)
            fileUri = New DataURIBuilder(path)
            ' Here filePath takes the builder's Name rather than the full URI text.
            filePath = fileUri.Name
            openFiles = openFiles + 1
            instanceOpens = instanceOpens + 1
        End Sub


        ''' <summary>
        ''' Opens or Creates the Data Source File.
        ''' </summary>
        Public Sub OpenCreate(ByVal path As String)
            filePath = path
            ' Both options are combined with Or into one flags value.
            fileUri = New DataURIBuilder(filePath, DataURIBuilder.URIOptions.File_Create Or DataURIBuilder.URIOptions.Data_Open)
            openFiles = openFiles + 1
            instanceOpens = instanceOpens + 1
        End Sub


        ''' <summary>
        ''' Opens the Data Source File.
        ''' </summary>
        Public Sub Open()
            ' The current URI is kept, and the count rises even when fileUri is Nothing.
            If fileUri IsNot Nothing Then filePath = fileUri.ToString()
            openFiles = openFiles + 1
            instanceOpens = instanceOpens + 1
        End Sub


        ''' <summary>
        ''' Closes the Data Source File.
        ''' </summary>
        Public Sub Close()
            ' The guard keeps the count at zero or above, so an extra Close is ignored rather than
            ' driving it negative.
            If 0 < openFiles Then openFiles = openFiles - 1
            If 0 < instanceOpens Then instanceOpens = instanceOpens - 1
        End Sub


        ''' <summary>
        ''' Clears the Data Connection Parameters.
        ''' </summary>
        Public Sub Clear()
            ' Clear does not lower openFiles, so call Close first if this instance was opened.
            ' uriPath is not reset, so SchemaFile keeps its base.
            fileSource = DataSources.Data_File
            fileType = DataTypes.Data_None
            fileExt = ""
            schemaExt = ""
            If fileUri IsNot Nothing Then
                Call fileUri.Dispose()
                fileUri = Nothing
            End If
            filePath = ""
            fileIsLocal = False
        End Sub


        ''' <summary>
        ''' Determines if the Data File is Valid for its defined Data Source Type and Path.
        ''' </summary>
        Public Function Check() As Boolean
            ' This gives the same result as IsValid and is False when no URI is set.
            Return IsValid
        End Function


    End Class


End Namespace
