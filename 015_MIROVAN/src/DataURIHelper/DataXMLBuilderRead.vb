' Holds an XML data file to be read, together with an optional XSD schema, in one data URI. The
' file path lives in the base builder. The schema is a separate DataXSDBuilderRead that SetData
' creates from the schema parameter and GetParameters writes back, so a URI that is read in and
' written out keeps its schema. Assigning the schema raises Changed so listeners can refresh.
Imports System.ComponentModel
Imports MIROVAN.DataURIHelper.DataURIScheme

Namespace DataURIHelper
    <Serializable()> _
    Public Class DataXMLBuilderRead
        Inherits DataXMLBuilderSchema

        ''' <summary>
        ''' Null when no schema is attached, and GetParameters then leaves out the schema parameter
        ''' entirely.
        ''' </summary>
        Private _schemaFile As DataXSDBuilderRead
        Private _dataType As DataXMLBuilderSchema.XMLDataTypes

        Public Sub New()
            MyBase.new()
        End Sub

        Public Sub New(ByVal uri As String)
            MyBase.new(uri)
        End Sub

        Public Sub New(ByVal uri As Uri)
            MyBase.new(uri)
        End Sub

        'get the URI of the XML Data File
        <Category("Location"), Description("The File resource referenced by the URI."), DisplayName("File"), FileDialogFilter("XML files (*.xml)|*.xml|All files (*.*)|*.*"), Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)), RefreshProperties(RefreshProperties.All), OpenFile()> Public Overrides Property File As String
            Get
                Return MyBase.File
            End Get
            Set(value As String)
                MyBase.File = value
            End Set
        End Property

        'get the Schema XSD File attached to the Data XML File
        <Category("Data XML"), FileDialogFilter("XSD files (*.xsd)|*.xsd|All files (*.*)|*.*"), Description("The XML Data Schema XSD File."), Editor(GetType(XSDFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)), DisplayName("Schema File"), RefreshProperties(RefreshProperties.All), OpenFile()> Public Property SchemaFile As DataXSDBuilderRead
            Get
                Return _schemaFile
            End Get
            Set(value As DataXSDBuilderRead)
                ' Stores the reference as given, without validation, then notifies listeners.
                _schemaFile = value
                RaiseEvent Changed()
            End Set
        End Property

        ''' <summary>
        ''' Creates the builder from URI text through the String constructor.
        ''' </summary>
        Public Shared Function Parse(uri As String) As DataXMLBuilderRead
            Dim b = New DataXMLBuilderRead(uri)
            If Not (TypeOf (b) Is DataXMLBuilderRead) Then
                Return Nothing
            End If
            Return b
        End Function

        ''' <summary>
        ''' Resets the base state first, then drops any schema so that a reused builder does not
        ''' keep a stale one.
        ''' </summary>
        Public Overrides Sub SetDefaults()
            MyBase.SetDefaults()
            _schemaFile = Nothing
        End Sub

        ''' <summary>
        ''' The base parses the URI first, and the schema parameter is read on top of that result.
        ''' </summary>
        Public Overrides Sub SetData(uri As String)
            MyBase.SetData(uri)

            Dim rs As Boolean = False
            Dim cl As New tCollection

            ' A null result means the URI carries no schema; any other text is passed whole to New
            ' DataXSDBuilderRead(s) as that schema builder's own URI.
            Dim s = GetParam(cl, DataURIScheme.PARAM_SCHEMA)
            SchemaFile = If(s Is Nothing, Nothing, New DataXSDBuilderRead(s))
            ' The SchemaFile setter above has already raised Changed, so listeners are notified a
            ' second time once SetData finishes.
            RaiseEvent Changed()

        End Sub

        ''' <summary>
        ''' Returns its argument unchanged and reads no builder state.
        ''' </summary>
        Public Function GetURI(uri As String) As String

            Return uri

        End Function

        'Get the Parameters for the URI
        Public Overrides Function GetParameters() As String

            ' Starts from the base parameters and appends PARAM_AND only when some text comes
            ' before it, so the result never begins with the separator.
            Dim head As String = MyBase.GetParameters
            Dim uri As String = head
            If (uri <> "") Then
                uri &= PARAM_AND
            End If


            Dim s As String, c = DataXMLBuilderSchema.XMLDataTypes.XML_Automatic
            ' The schema parameter is written only when a schema object exists and its File is
            ' non-null; in every other case s stays Nothing.
            If Not (SchemaFile Is Nothing) Then s = SchemaFile.File
            If Not (s Is Nothing) Then uri &= setParamValue(PARAM_SCHEMA, s, c)

            Return uri

        End Function

        ''' <summary>
        ''' Only the schema parameter is checked, so a URI that has other parameters but no schema
        ''' gives False.
        ''' </summary>
        Public Shared Function HasParams(ByVal uri As String) As Boolean
            Return DataURIBuilder.HasParam(uri, DataURIScheme.PARAM_SCHEMA)
        End Function

    End Class
End Namespace
