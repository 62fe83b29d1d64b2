Imports System.ComponentModel
Imports MIROVAN.DataURIHelper

Namespace DataURIHelper

    ''' <summary>
    ''' Narrows the script reader's file picker to VBS and EXE files. The value itself is stored by
    ''' the base property.
    ''' </summary>
    <Serializable()> _
    Public Class DataVBSBuilderRead
        Inherits MIROVAN.DataURIHelper.DataScriptBuilderRead

#Region " Constructors "

        ''' <summary>
        ''' Each constructor passes its argument unchanged to the matching base constructor and adds
        ''' no state of its own.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
        ''' <summary>
        ''' Any parsing of the encoded string happens in the base class, not here.
        ''' </summary>
        Public Sub New(ByVal encodedString As String)
            MyBase.new(encodedString)
        End Sub
        ''' <summary>
        ''' The Uri goes to the base as given, so null handling is whatever the base constructor
        ''' does.
        ''' </summary>
        Public Sub New(ByVal uri As Uri)
            MyBase.new(uri)
        End Sub

#End Region

#Region " Properties "

        ''' <summary>
        ''' The override exists only for these attributes: the bar-separated filter holds three
        ''' description and pattern pairs, so the dialog offers VBS, EXE and all files, with VBS
        ''' first; RefreshProperties.All makes the grid re-read every property after File changes.
        ''' </summary>
        <Editor(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor))> _
        <RefreshProperties(RefreshProperties.All)> _
        <OpenFile()> _
        <DisplayName("File")> _
        <Category("Location")> _
        <FileDialogFilter("VBS files (*.vbs)|*.vbs|EXE files (*.exe)|*.exe|All files (*.*)|*.*")> _
        <Description("The File resource referenced by the URI.")> _
        Public Overrides Property File() As String
            Get
                ' Reading through the base means no second copy of the path can drift out of step.
                Return MyBase.File
            End Get
            Set(ByVal Value As String)
                ' Any checking of the new path is left to the base setter.
                MyBase.File = Value
            End Set
        End Property

#End Region

    End Class

End Namespace
