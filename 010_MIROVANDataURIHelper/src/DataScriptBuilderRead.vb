' Describes a script or program to run as a File plus an Arguments string, kept in the form File &
' "&" & Arguments. SetData lets the base chain read the URI and reset the column options first. It
' then splits the text after the last "#" at "&" into File and Arguments. GetParameters writes the
' same "&" form, which the base GetBuilder puts after File. File shows an open-file dialog and
' keeps its value in the base's Parameter1.
Imports System.ComponentModel
Imports System.Drawing.Design

''' <summary>
''' <b>DataScriptBuilderRead</b>, Base Class for <see cref="DataVBSBuilderRead" />.
''' </summary>
''' <remarks>
''' References Property Editor [Filter] [UITypeEditor]
''' </remarks>
<Serializable()> _
Public Class DataScriptBuilderRead : Inherits DataURIBuilderEncrypted

#Region ":: Declarations"
    'Arguments
    Private _Args As String = String.Empty
#End Region
#Region "[ Constructors ]"

#Region ":: Default"

    ''' <summary>
    ''' The base default constructor already calls the overridable SetDefaults, which resets the
    ''' column options; both parameters are emptied after it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Me.Parameter1 = String.Empty
        Me.Parameter2 = String.Empty
    End Sub

#End Region
#Region ":: First String"

    Public Sub New(uriString As String)
        ' The base constructor hands a non-empty string to the overridable SetData, which resolves
        ' to this class's SetData.
        MyBase.New(uriString)

    End Sub
#End Region
#Region ":: First Uri"

    Public Sub New(ByVal uri As Uri)
        ' The base turns the Uri into uri.ToString and goes the string constructor's way, so a
        ' Nothing Uri throws there.
        MyBase.New(uri)
    End Sub

#End Region
#End Region
#Region "[ Properties ]"

    ''' <include file='_COMMENTS.xml' path='//comments/base[@value="DataURIBuilder.File"]/*' />
    <CategoryAttribute("Location"), _
    DescriptionAttribute("The File resource referenced by the URI."), _
    DisplayNameAttribute("File"), _
    EditorAttribute(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
    FileDialogFilter("VBS files (*.vbs)|*.vbs|JAR files (*.jar)|*.jar|PHP files (*.php)|*.php|PY files (*.py)|*.py|BAT files (*.bat)|*.bat|EXE files (*.exe)|*.exe|All files (*.*)|*.*"), _
    OpenFile(), _
    RefreshPropertiesAttribute(RefreshProperties.All)> _
    Public Overrides Property File() As String
        Get
            ' Stored through the base chain in Parameter1, the same field SetData fills.
            Return MyBase.File
        End Get
        Set(ByVal Value As String)
            MyBase.File = Value
        End Set
    End Property
    ''' <summary>
    ''' gets / sets the value for the Arguments section of a URI.
    ''' </summary>
    <CategoryAttribute("Data"), _
    DescriptionAttribute("The Arguments for the Script / Process."), _
    DisplayNameAttribute("Arguments"), _
    RefreshPropertiesAttribute(RefreshProperties.All)> _
    Public Property Arguments() As String
        Get
            ' GetParameters writes this after "&", so an "&" inside it splits it apart when read
            ' back.
            Return _Args
        End Get
        Set(ByVal Value As String)
            _Args = Value
        End Set
    End Property
#End Region
#Region "[ Methods ]"

    Public Overloads Shared Function Parse(uriString As String) As DataScriptBuilderRead
        Dim U As DataScriptBuilderRead = Nothing
        Dim bld As New DataScriptBuilderRead

        ' SetData runs on a fully built instance whose parameters the default constructor has
        ' already emptied.
        bld.SetData(uriString)
        U = bld
        Return U
    End Function

    Public Overrides Sub SetDefaults()
        MyBase.SetDefaults()
    End Sub

    Public Overrides Sub SetData(ByVal uriString As String)
        ' This call is outside the Try, so a Nothing string or a bad column option throws to the
        ' caller.
        MyBase.SetData(uriString)
        Try
            'Fragment
            Dim f = uriString.Split("#")
            ' The piece after the last "#", or the whole string when there is no "#".
            Dim b = f(f.Length - 1)
            Dim p = b.Split("&")
            Parameter1 = p(0)
            If p.Length > 1 Then
                Parameter2 = p(1)
            End If

            ' This sets Parameter1 again and replaces the local path the base SetData stored.
            Me.File = p(0)
            ' Example: "C:\s.vbs&/q" gives p = {"C:\s.vbs", "/q"}, so Arguments is "/q". With
            ' "a&b&c", Arguments is "b" and "c" is dropped. One piece, or four or more, gives the
            ' ArgsOpen default.
            Select Case p.Length
                Case 2, 3
                    _Args = p(1)
                    Exit Select
                Case Else
                    _Args = FileDialogFilter.Defaults.ArgsOpen
                    Exit Select
            End Select
        Catch : End Try
    End Sub

    ''' <summary>
    ''' This replaces the base's column-option text, so those options are not written. A Nothing
    ''' Arguments gives just "&amp;", which SetData reads back as an empty Arguments.
    ''' </summary>
    Public Overrides Function GetParameters() As String
        ' GetBuilder writes File, "&", Arguments: the form SetData reads back.
        Return "&" & _Args
    End Function
    Public Shared Function HasParams(uriString As String) As Boolean
        Return True 'True=None
    End Function
#End Region
End Class
