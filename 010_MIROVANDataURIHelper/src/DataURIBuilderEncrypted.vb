Imports System.ComponentModel
Imports System.Drawing.Design

''' <summary>
''' <b>DataURIBuilderEncrypted</b>, Base Class for <see cref="DataScriptBuilderRead"/> and <see cref="DataScriptBuilderWrite"/>.
''' </summary>
<Serializable(), _
TypeConverter(GetType(DataURIPropertiesConverter))> _
Public Class DataURIBuilderEncrypted : Inherits DataURIBuilder
#Region "[ Declarations ]"
    Private _Encrypted As Boolean = False
#End Region
#Region "[ Constructors ]"

    ''' <summary>
    ''' Constructs a new <see cref="DataURIBuilderEncrypted"/>.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Constructs a new <see cref="DataURIBuilderEncrypted"/>, based on <paramref name="uriString"/>.
    ''' </summary>
    ''' <param name="uriString">The <see cref="String"/> value to parse.</param>
    Public Sub New(ByVal uriString As String)
        MyBase.New(uriString)
    End Sub
    ''' <summary>
    ''' Constructs a new <see cref="DataURIBuilderEncrypted"/>, based on <paramref name="uri"/>.
    ''' </summary>
    ''' <param name="uri">The <see cref="Uri"/> source to use as a base template for this class.</param>
    Public Sub New(ByVal uri As Uri)
        ' The Uri is passed on as its string form, so both constructors share one path; a
        ' Nothing uri throws here.
        MyBase.New(uri.ToString)
    End Sub
#End Region
#Region "[ Properties ]"

    ''' <summary>
    ''' Returns <c>True</c> if the Data is Encrypted, else <c>False</c>.
    ''' </summary>
    <CategoryAttribute("Data"), _
    DescriptionAttribute("Data is Encrypted at the URI Location."), _
    DisplayNameAttribute("Encrypted"), _
    RefreshPropertiesAttribute(RefreshProperties.All)> _
    Public Property Encrypted() As Boolean
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property
#End Region
#Region "[ Methods ]"

    ''' <summary>
    ''' Parses the URI String to the DataURIBuilderEncrypted Object and returns as an instance of the Same Type.
    ''' </summary>
    ''' <param name="uriString"></param>
    Public Overloads Shared Function Parse(ByVal uriString As String) As DataURIBuilderEncrypted
        Dim U As DataURIBuilderEncrypted = Nothing
        ' SetData reads the File and the column options; subclasses override it to read more.
        Dim bld As New DataURIBuilderEncrypted()

        bld.SetData(uriString)
        U = bld

        Return U
    End Function

    ''' <summary>
    ''' The base defaults (the column options); subclasses add their own.
    ''' </summary>
    Public Overrides Sub SetDefaults()
        MyBase.SetDefaults()
    End Sub

    ''' <summary>
    ''' The base reads the File and the column options; subclasses read their own options after it.
    ''' </summary>
    Public Overrides Sub SetData(ByVal Text As String)
        MyBase.SetData(Text)
    End Sub

    Public Overrides Function GetBuilder() As String
        If (Encrypted) Then
            Return String.Concat("", MyBase.GetBuilder(), "")
        Else
            Return MyBase.GetBuilder()
        End If
    End Function
    ''' <summary>
    ''' Named Parameter List to Append to the <see cref="DataURIBuilderEncrypted.GetBuilder"/> method.
    ''' </summary>
    Public Overrides Function GetParameters() As String
        ' Subclasses add their own options, or return their Arguments text.
        Return MyBase.GetParameters()
    End Function
    Public Shared Function HasParams(ByVal uriString As String) As Boolean
        Return True 'True=None
    End Function
#End Region
End Class
