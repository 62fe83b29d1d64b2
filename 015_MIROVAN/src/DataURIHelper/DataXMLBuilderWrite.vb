' Holds an XML data file to be written, an optional XSD schema to write with it, and an
' indentation flag, all in one data URI. SetData reads the indented and schema parameters after
' the base has parsed the URI, and GetParameters emits them again, so a URI survives a round trip
' through this builder. The schema is held as a DataXSDBuilderWrite, so its own File is edited as
' a save target. Setting Indented or SchemaFile raises Changed.
Imports System.ComponentModel
Imports MIROVAN.DataURIHelper.DataURIScheme

Namespace DataURIHelper
    <Serializable()> _
    Public Class DataXMLBuilderWrite
        Inherits DataXMLBuilderSchema

        ''' <summary>
        ''' Null means no schema, and GetParameters then leaves out the schema parameter.
        ''' </summary>
        Private _schemaFile As DataXSDBuilderWrite
        ''' <summary>
        ''' False after SetDefaults. Unlike the schema, GetParameters always emits it.
        ''' </summary>
        Private _indented As Boolean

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
        <Category("Location"), Description("The File resource referenced by the URI."), DisplayName("File"), FileDialogFilter("XML files (*.xml)|*.xml|All files (*.*)|*.*"), Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)), RefreshProperties(RefreshProperties.All), SaveFile()> Public Overrides Property File As String
            Get
                Return MyBase.File
            End Get
            Set(value As String)
                MyBase.File = value
            End Set
        End Property

        'get the Schema XSD File attached to the Data XML File
        <Category("Data XML"), FileDialogFilter("XSD files (*.xsd)|*.xsd|All files (*.*)|*.*"), Description("The XML Data Schema XSD File."), Editor(GetType(XSDFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)), DisplayName("Schema File"), RefreshProperties(RefreshProperties.All), SaveFile()> Public Property SchemaFile As DataXSDBuilderWrite
            Get
                Return _schemaFile
            End Get
            Set(value As DataXSDBuilderWrite)
                _schemaFile = value
                RaiseEvent Changed()
            End Set
        End Property

        'determines whether the XML Data will be indented
        <Category("Formatting"), Description("The XML Data is Indented."), DisplayName("Indented"), RefreshProperties(RefreshProperties.All)> Public Property Indented As Boolean
            Get
                Return _indented
            End Get
            Set(value As Boolean)
                ' Changed fires on every assignment, even when the new value equals the old one.
                _indented = value
                RaiseEvent Changed()
            End Set
        End Property

        ''' <summary>
        ''' Creates the builder from URI text through the String constructor.
        ''' </summary>
        Public Shared Function Parse(uri As String) As DataXMLBuilderWrite
            Dim b = New DataXMLBuilderWrite(uri)
            If Not (TypeOf (b) Is DataXMLBuilderWrite) Then
                Return Nothing
            End If
            Return b
        End Function

        ''' <summary>
        ''' Base defaults come first, then this class's two fields. The fields are written directly,
        ''' so no Changed is raised here.
        ''' </summary>
        Public Overrides Sub SetDefaults()
            MyBase.SetDefaults()
            _indented = False
            _schemaFile = Nothing
        End Sub

        ''' <summary>
        ''' The base parses the URI before this class reads its own parameters from it.
        ''' </summary>
        Public Overrides Sub SetData(ptr As String)
            MyBase.SetData(ptr)

            Dim rs As Boolean = False
            Dim cl As New tCollection

            ' The field is set directly rather than through Indented, so this step raises no
            ' Changed by itself; _StrToBool turns the raw parameter text into a Boolean.
            Dim m = GetParam(cl, PARAM_INDENTED)
            _indented = _StrToBool(m)

            Dim s = GetParam(cl, DataURIScheme.PARAM_SCHEMA)
            ' A null parameter clears the schema; otherwise the text becomes the URI of a new
            ' DataXSDBuilderWrite. The setter raises Changed before the extra raise below.
            SchemaFile = If(s Is Nothing, Nothing, New DataXSDBuilderWrite(s))
            RaiseEvent Changed()

        End Sub

        ''' <summary>
        ''' Returns its argument unchanged without consulting the builder.
        ''' </summary>
        Public Function GetURI(uri As String) As String

            Return uri

        End Function

        'Get the Parameters for the URI
        Public Overrides Function GetParameters() As String

            ' This class's parameters go after the base ones, joined by PARAM_AND only when the
            ' base produced some text.
            Dim head As String = MyBase.GetParameters
            Dim uri As String = head
            If (uri <> "") Then
                uri &= PARAM_AND
            End If

            ' Indented is written whether it is True or False.
            uri &= setParamValue(PARAM_INDENTED, _indented)

            Dim s As String, c = DataXMLBuilderSchema.XMLDataTypes.XML_Automatic
            ' The schema appears only when a schema object exists and its File is non-null.
            If Not (SchemaFile Is Nothing) Then s = SchemaFile.File
            If Not (s Is Nothing) Then uri &= setParamValue(PARAM_SCHEMA, s, c)

            Return uri

        End Function

        ''' <summary>
        ''' Only the schema parameter is tested, so a URI that carries only the indented flag gives
        ''' False.
        ''' </summary>
        Public Shared Function HasParams(ByVal uri As String) As Boolean
            Return DataURIBuilder.HasParam(uri, DataURIScheme.PARAM_SCHEMA)
        End Function

    End Class
End Namespace
