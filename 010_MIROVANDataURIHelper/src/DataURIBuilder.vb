Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Text
Imports System.IO

''' <summary>
''' <b>DataURIBuilder</b>, Base Class for <see cref="DataURIBuilderEncrypted" />.
''' </summary>
''' <remarks>
''' References "Property Editor [UIFilenameEditor]"
''' </remarks>
<Serializable(), _
TypeConverter(GetType(DataURIPropertiesConverter))> _
Public Class DataURIBuilder : Inherits DataURIBuilderBase

#Region "[ Constructors ]"

#Region ":: Default"

    Public Sub New()
        MyBase.New()
    End Sub

#End Region
#Region ":: First String"

    Public Sub New(uriString As String)
        MyBase.New(uriString)
    End Sub
#End Region
#Region ":: First Uri"

    Public Sub New(ByVal uri As Uri)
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
    FileDialogFilter("All files (*.*)|*.*"), _
    OpenFile(), _
    RefreshPropertiesAttribute(RefreshProperties.All)> _
    Public Overridable Property File() As String
        Get
            Return Me.Parameter1
        End Get
        Set(ByVal Value As String)
            Me.Parameter1 = Value
        End Set
    End Property


#End Region
#Region "[ Methods ]"

    ''' <include file='_COMMENTS.xml' path='//comments/base[@value="DataURIBuilder.GetBuilder"]/*' />
    Public Overridable Function GetBuilder() As String
        ' Here File reads Parameter1, so the fallback matters only when an override of File
        ' returns Nothing. Concat turns Nothing into an empty string, so this never returns
        ' Nothing.
        Return String.Concat(CStr(If(File IsNot Nothing, File, Parameter1)))
    End Function
    ''' <summary>
    ''' This function reads a textfile from the URI location.
    ''' </summary>
    ''' <param name="uriString"></param>
    Public Overloads Shared Function ReadTextFile(ByVal uriString As String) As String
        ' The string is turned into a builder by Parameter and then follows the same rules as
        ' the builder overload.
        Return DataURIBuilder.ReadTextFile(DataURIBuilder.Parameter(uriString))
    End Function
    ''' <summary>
    ''' This function reads a textfile from the URI location.
    ''' </summary>
    ''' <param name="uri"></param>
    Public Overloads Shared Function ReadTextFile(ByVal uri As DataURIBuilder) As String
        ' A missing file, or a Nothing or empty path, gives Nothing rather than an empty
        ' string, so callers must check for Nothing.
        If System.IO.File.Exists(uri.Parameter1) Then
            'Review the File contents, as read directly.
            Return System.IO.File.ReadAllText(uri.Parameter1, System.Text.Encoding.Unicode)
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' This function writes <paramref name="contents" /> to a File based on the <paramref name="uriString"/> information.
    ''' <param name="uriString">The <see cref="DataURIBuilder"/> String record to write <paramref name="contents"/> to.</param>
    ''' <param name="contents">The information to write to the text file.</param>
    ''' </summary>
    ''' <remarks>
    ''' <note type="tip">The path (page/filename) is the Parameter1 value. <seealso cref="DataURIBuilder.File"/></note> 
    ''' </remarks>
    Public Overloads Shared Sub WriteTextFile(ByVal uriString As String, ByVal contents As String)
        ' The string is turned into a builder by Parameter and then follows the same rules as
        ' the builder overload.
        DataURIBuilder.WriteTextFile(DataURIBuilder.Parameter(uriString), contents)
    End Sub
    ''' <summary>
    ''' This function writes <paramref name="Contents" /> to a File based on the <paramref name="uri"/> information.
    ''' <param name="uri">The Source <see cref="DataURIBuilder"/> to write <paramref name="Contents"/> to.</param>
    ''' <param name="Contents">The information to write to the text file.</param>
    ''' </summary>
    ''' <remarks>
    ''' <note type="tip">The path (page/filename) is the Parameter1 value. <seealso cref="DataURIBuilder.File"/></note> 
    ''' </remarks>
    Public Overloads Shared Sub WriteTextFile(ByVal uri As DataURIBuilder, ByVal Contents As String)
        ' The copy runs before the write, so if the write fails the ".bak" still holds the old
        ' contents. Example: "C:\s.vbs" is backed up to "C:\s.vbs.bak", overwriting any
        ' earlier backup, so only one copy is kept.
        If System.IO.File.Exists(uri.Parameter1) Then
            'Backup the File
            System.IO.File.Copy(uri.Parameter1, String.Concat(uri.Parameter1, ".bak"), True)
            'Update the File Contents
            System.IO.File.WriteAllText(uri.Parameter1, Contents, System.Text.Encoding.Unicode)
        Else
            ' A new file gets no backup. The text is written as UTF-16 with a byte order mark,
            ' which ReadTextFile reads back.
            System.IO.File.WriteAllText(uri.Parameter1, Contents, System.Text.Encoding.Unicode)
        End If
    End Sub

#End Region
End Class
