' Keeps CSV text together with its parsing options and resulting rows, and exposes an HTML output
' location for the report engine. DataCSV stores the raw text, the row array, the header,
' separator and text qualifier settings, and the names of the data set and table it reads into.
' Its Load overloads supply the default separator, qualifier and flag, then pass everything on to
' the four-argument overload. The DataTable and DataRows properties reach into the held DataSet
' through TableName; Clear returns every setting to its starting value, and Dispose runs Clear
' once. DataHTMLBuilderWrite reuses DataURIBuilder and re-declares only File, adding save-dialog
' attributes for HTML files.
#Region " Imports "

Imports System.ComponentModel
Imports System.Xml.Serialization

Imports System.Drawing.Design
Imports System.IO

#End Region

Namespace DataReportEngine

#Region " DataCSV "

    ''' <summary>
    ''' Data CSV Class.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class DataCSV : Implements IDisposable

#Region " DataCSV "

#Region " Constants "

        ''' <summary>
        ''' Specifies the Default Separator Character.
        ''' </summary>
        Public Const DefaultSeparator As Char = ","c

        ''' <summary>
        ''' Specifies the Default Text Qualifier Character.
        ''' </summary>
        Public Const DefaultTextQualifier As Char = """"c

#End Region

#Region " Disposable "

        ''' <summary>
        ''' Set once Dispose has run, so a second Dispose call does nothing. It is hidden from the
        ''' property grid and from XML serialization.
        ''' </summary>
        <Browsable(False)> _
        <XmlIgnore()> _
        Protected Disposed As Boolean

        ''' <summary>
        ''' Releases all resources used by the <see cref="DataCSV"/> instance.
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)

            ' Managed cleanup runs only when disposing is True, which is the case for an explicit
            ' Dispose call; on a finalizer path, other objects may already have been collected.
            If Not Me.Disposed Then
                If disposing = True Then
                    ' Release Managed Resources.
                    Me.Clear()
                End If
                Me.Disposed = True
            End If

        End Sub

        ''' <summary>
        ''' Releases all resources used by the <see cref="DataCSV"/> instance.
        ''' </summary>
        ''' <remarks></remarks>
        Public Overloads Sub Dispose() Implements IDisposable.Dispose

            ' Runs the full cleanup, then tells the runtime not to finalize this instance.
            Me.Dispose(True)
            GC.SuppressFinalize(Me)

        End Sub

#End Region

#Region " Constructors "

        ''' <summary>
        ''' Creates a new instance of the <see cref="DataCSV"/> class.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Creates a new instance of the <see cref="DataCSV"/> class.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New(ByVal file As String)

        End Sub

#End Region

#Region " Properties "

        <Browsable(False)> _
        <XmlIgnore()> _
        Public ReadOnly Property CSV() As String
            Get
                Return Me.mCSV
            End Get
        End Property
        Private mCSV As String = String.Empty

        <Browsable(False)> _
        <XmlIgnore()> _
        Public ReadOnly Property RowCount() As Integer
            Get
                ' A row array that was never loaded, or that was cleared, gives 0 rather than
                ' failing on Nothing.
                If Me.mRDir Is Nothing Then
                    Return 0
                End If
                Return Me.mRDir.Length
            End Get
        End Property

        <Browsable(False)> _
        <XmlIgnore()> _
        Public ReadOnly Property Data() As String()
            Get
                ' Returns the held array itself, not a copy, so entries a caller writes change
                ' this instance's data. It is Nothing until rows exist.
                Return Me.mRDir
            End Get
        End Property
        Private mRDir As String()

        <Category("Data CSV")> _
        <Description("The CSV Data has a Column Header.")> _
        <DisplayName("Header")> _
        Public Property Header() As Boolean
            Get
                Return Me.mHdr
            End Get
            Set(ByVal value As Boolean)
                Me.mHdr = value
            End Set
        End Property
        ''' <summary>
        ''' Defaults to True, and Clear restores True.
        ''' </summary>
        Private mHdr As Boolean = True

        <Category("Data CSV")> _
        <Description("The CSV Data Character Separator.")> _
        <DisplayName("Separator")> _
        Public Property Separator() As Char
            Get
                Return Me.mSepr
            End Get
            Set(ByVal value As Char)
                Me.mSepr = value
            End Set
        End Property
        ''' <summary>
        ''' Has no initializer, so it is Char.MinValue until set rather than DefaultSeparator; the
        ''' constant is supplied through the Load overloads.
        ''' </summary>
        Private mSepr As Char

        <Category("Data CSV")> _
        <Description("The CSV Data Text Qualifier.")> _
        <DisplayName("Text Qualifier")> _
        Public Property TextQualifier() As Char
            Get
                Return Me.mQual
            End Get
            Set(ByVal value As Char)
                Me.mQual = value
            End Set
        End Property
        ''' <summary>
        ''' Like the separator, starts as Char.MinValue. DefaultTextQualifier is supplied by the
        ''' Load overloads that take no qualifier.
        ''' </summary>
        Private mQual As Char

        <Browsable(False)> _
        <XmlIgnore()> _
        Public Property Truncate() As Boolean
            Get
                Return Me.mTrunc
            End Get
            Set(ByVal value As Boolean)
                Me.mTrunc = value
            End Set
        End Property
        Private mTrunc As Boolean = True

        <Category("Data CSV")> _
        <Description("The Name of the Data Set for the CSV Data.")> _
        <DisplayName("Data Name")> _
        Public Property DataName() As String
            Get
                Return Me.mDatm
            End Get
            Set(ByVal value As String)
                Me.mDatm = value
            End Set
        End Property
        ''' <summary>
        ''' The default names are "Data" and "Table", and Clear restores both.
        ''' </summary>
        Private mDatm As String = "Data"

        <Category("Data CSV")> _
        <Description("The Name of the Data Table for the CSV Data.")> _
        <DisplayName("Table Name")> _
        Public Property TableName() As String
            Get
                Return Me.mTblm
            End Get
            Set(ByVal value As String)
                Me.mTblm = value
            End Set
        End Property
        Private mTblm As String = "Table"

        <Browsable(False)> _
        <XmlIgnore()> _
        Public Property DataSet() As DataSet
            Get
                Return Me.mDSet
            End Get
            Set(ByVal value As DataSet)
                Me.mDSet = value
            End Set
        End Property
        Private mDSet As DataSet

        Public ReadOnly Property DataTable() As DataTable
            Get
                ' Returns Nothing when no DataSet is held. The DataSet's name indexer also yields
                ' Nothing when no table is called TableName.
                If Me.mDSet Is Nothing Then
                    Return Nothing
                End If
                Return Me.mDSet.Tables(Me.TableName)
            End Get
        End Property

        Public ReadOnly Property DataRows() As DataRowCollection
            Get
                ' Nothing when there is no DataSet or no table with that name; otherwise these are
                ' the live rows of that table.
                If Me.DataTable Is Nothing Then
                    Return Nothing
                End If
                Return Me.DataTable.Rows
            End Get
        End Property

#End Region

#Region " Data Types "

        Private regxfdir As System.Text.RegularExpressions.Regex

        Private regxhtag As System.Text.RegularExpressions.Regex

        Private regxscan As System.Text.RegularExpressions.Regex

        Private regxctag As System.Text.RegularExpressions.Regex

#End Region

#Region " Methods "

        ''' <summary>
        ''' Clears the <see cref="DataCSV"/> instance to default values.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Clear()

            ' Returns text, rows and every option to their field initializer values, except the
            ' separator and qualifier, which go back to Char.MinValue as before any setting.
            Me.mCSV = String.Empty
            If Me.mRDir IsNot Nothing Then
                ' Array.Clear sets the entries to Nothing, then the array itself is dropped so
                ' RowCount reports zero after Clear.
                Array.Clear(Me.mRDir, 0, Me.mRDir.Length)
                Me.mRDir = Nothing
            End If
            Me.mHdr = True
            Me.mSepr = Char.MinValue
            Me.mQual = Char.MinValue
            Me.mTrunc = True
            Me.mDatm = "Data"
            Me.mTblm = "Table"
            ' The held DataSet is disposed here, so a DataSet handed in through the DataSet
            ' property must not be used by its owner after Clear or Dispose.
            If Me.mDSet IsNot Nothing Then
                Me.mDSet.Dispose()
            End If

        End Sub

        ''' <summary>
        ''' Start of the overload chain. Missing arguments are filled in with DefaultSeparator, then
        ''' DefaultTextQualifier, then True for the flag, and every call ends in the four-argument
        ''' Load.
        ''' </summary>
        Public Sub Load(ByVal value As String)

            Me.Load(value, DataCSV.DefaultSeparator)

        End Sub

        Public Sub Load(ByVal value As String, ByVal s As Char)

            Me.Load(value, s, DataCSV.DefaultTextQualifier)

        End Sub

        ''' <summary>
        ''' Keeps the caller's flag and adds only the default qualifier.
        ''' </summary>
        Public Sub Load(ByVal value As String, ByVal s As Char, ByVal i As Boolean)

            Me.Load(value, s, DataCSV.DefaultTextQualifier, i)

        End Sub

        ''' <summary>
        ''' Supplies True for the flag when only a separator and qualifier are given.
        ''' </summary>
        Public Sub Load(ByVal value As String, ByVal s As Char, ByVal q As Char)

            Me.Load(value, s, q, True)

        End Sub

        Public Sub Load(ByVal value As String, ByVal s As Char, ByVal q As Char, ByVal i As Boolean)

        End Sub

        Public Sub Load(ByVal value As String, ByVal i As Boolean)

        End Sub

        Public Sub LoadFile(ByVal file As String)

        End Sub

        Public Sub LoadFile(ByVal file As String, ByVal i As Boolean)

        End Sub

        Public Sub LoadFile(ByVal file As String, ByVal s As Char)

        End Sub

        Public Sub LoadFile(ByVal file As String, ByVal s As Char, ByVal i As Boolean)

        End Sub

        Public Sub LoadFile(ByVal file As String, ByVal s As Char, ByVal q As Char)

        End Sub

        Public Sub LoadFile(ByVal file As String, ByVal s As Char, ByVal q As Char, ByVal i As Boolean)

        End Sub

        Public Function GetXML() As String

            Return Nothing

        End Function

        Public Function GetCSV(Optional ByVal bom As Boolean = False, Optional ByVal lineFeed As String = "") As String

            Return CSV.ToString

        End Function

        Private Sub LoadCSV(ByVal strCSV As String)

        End Sub

        Private Function ValidRowStart(ByVal iRowIndex As Integer, ByVal dr As Object, Optional ByRef r As DataRow = Nothing) As Boolean


            Return True

        End Function

        Private Sub RemoveEmptyRows()

        End Sub

        Private Sub ResetDataSetBak()

        End Sub

        Public Sub SaveFile(ByVal filePath As String)

        End Sub

#End Region

#End Region

    End Class

#End Region

#Region " DataHTMLBuilderWrite "

    ''' <summary>
    ''' Data HTML Builder Write Class.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class DataHTMLBuilderWrite : Inherits DataURIBuilder

#Region " DataHTMLBuilder "

#Region " Constructors "

        ''' <summary>
        ''' Creates a new instance of the <see cref="DataHTMLBuilderWrite"/> class.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Each constructor hands its argument to the matching DataURIBuilder constructor and
            ' does no further work.
            MyBase.New()

        End Sub

        ''' <summary>
        ''' Creates a new instance of the <see cref="DataHTMLBuilderWrite"/> class.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New(ByVal data As String)
            MyBase.New(data)

        End Sub

        ''' <summary>
        ''' Creates a new instance of the <see cref="DataHTMLBuilderWrite"/> class.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New(ByVal uri As Uri)
            MyBase.New(uri)

        End Sub

#End Region

#Region " Properties "

        ''' <summary>
        ''' Re-declared to attach the HTML save-file dialog filter and the file-name editor.
        ''' RefreshProperties.All makes the property grid re-read all properties after the file
        ''' changes.
        ''' </summary>
        <FileDialogFilter("HTML files (*.html)|*.html|HTM files (*.htm)|*.htm|All files (*.*)|*.*")> _
        <SaveFile()> _
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
        <RefreshProperties(RefreshProperties.All)> _
        <Category("Location")> _
        <Description("The File resource referenced by the URI.")> _
        <DisplayName("File")> _
        Public Overrides Property File() As String
            Get
                ' Get and set pass straight through to the base property, so behaviour is
                ' unchanged apart from the editor attributes.
                Return MyBase.File
            End Get
            Set(ByVal value As String)
                MyBase.File = value
            End Set
        End Property

#End Region

#End Region

    End Class

#End Region

End Namespace
