' Narrows the script reader's file dialog to VBS and EXE files; DataScriptBuilderRead supplies the
' parsing and writing of File and Arguments.
Imports System.ComponentModel
Imports System.Drawing.Design

''' <summary>
''' <b>DataVBSBuilderRead</b>, Script reader for VBS and EXE files.
''' </summary>
''' <remarks>
''' References Property Editor [Filter] [UITypeEditor]
''' </remarks>
<Serializable()> _
Public Class DataVBSBuilderRead : Inherits DataScriptBuilderRead

#Region "[ Constructors ]"

#Region ":: Default"

    ''' <summary>
    ''' The shared Parse reached through this type is DataScriptBuilderRead.Parse, which returns
    ''' that type, not this one.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

#End Region
#Region ":: First String"

    ''' <param name="uriString"></param>
    Public Sub New(uriString As String)
        ' SetData runs from the base chain and resolves to DataScriptBuilderRead.SetData, because
        ' this class does not override it.
        MyBase.New(uriString)
    End Sub
#End Region
#Region ":: First Uri"

    ''' <param name="uri"></param>
    Public Sub New(uri As Uri)
        MyBase.New(uri)
    End Sub

#End Region
#End Region

    ''' <include file='_COMMENTS.xml' path='//comments/base[@value="DataURIBuilder.File"]/*' />
    <CategoryAttribute("Location"), _
    DescriptionAttribute("The File resource referenced by the URI."), _
    DisplayNameAttribute("File"), _
    EditorAttribute(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
    FileDialogFilter("VBS files (*.vbs)|*.vbs|EXE files (*.exe)|*.exe|All files (*.*)|*.*"), _
    OpenFile(), _
    RefreshPropertiesAttribute(RefreshProperties.All)> _
    Public Overrides Property File() As String
        Get
            ' Only the dialog filter differs here; the value still lives in Parameter1.
            Return MyBase.File
        End Get
        Set(ByVal Value As String)
            MyBase.File = Value
        End Set
    End Property
End Class
