' Lets the encrypted URI builder's File value be edited in a property grid as an XSLT save target.
' Its constructors and File accessors pass straight to the base class, so this type adds only grid
' attributes and Parse.
Imports System.IO
Namespace DataURIHelper
<Serializable()> _
Public Class DataXSLTBuilderWrite
    Inherits DataURIBuilderEncrypted
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal uri As String)
        MyBase.New(uri)
    End Sub
    Public Sub New(ByVal uri As System.Uri)
        MyBase.New(uri)
    End Sub
    ''' <summary>
    ''' File is overridden only to attach grid metadata: the XSLT save filter, the UIFilenameEditor
    ''' and a full grid refresh when the value changes.
    ''' </summary>
    <System.ComponentModel.DisplayName("File"), _
   SaveFileAttribute(), _
   FileDialogFilter("XSLT files (*.xslt)|*.xslt|All files (*.*)|*.*"), _
   System.ComponentModel.Category("Location"), _
   System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.All), _
   System.ComponentModel.Editor(GetType(MIROVAN.DataURIHelper.UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)), _
   System.ComponentModel.Description("The File resource referenced by the URI.")> _
    Overrides Property File As String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As String)
            MyBase.File = value
        End Set
    End Property
    ''' <summary>
    ''' Parse does the same work as New(String): qs goes to the base as URI text.
    ''' </summary>
    Public Shared Function Parse(ByVal qs As String) As DataXSLTBuilderWrite
        Dim x As New DataXSLTBuilderWrite(qs)
        Return x
    End Function
End Class
End Namespace
