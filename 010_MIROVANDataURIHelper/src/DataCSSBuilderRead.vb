Imports System.ComponentModel

''' <summary>
''' A utility class for reading CSS Data URIs.
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public Class DataCSSBuilderRead : Inherits DataURIBuilder

#Region " Constructor(s) "
    ''' <summary>
    ''' Instantiate a new CSS Data URI.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Instantiate a new CSS Data URI based upon the "data" parameter
    ''' </summary>
    ''' <param name="data"></param>
    Public Sub New(ByVal data As String)
        MyBase.New(data)
    End Sub

    ''' <summary>
    ''' Instantiate a new CSS Data URI based upon a valid "data" URI
    ''' </summary>
    ''' <param name="data">URI with a "data" protocol.</param>
    Public Sub New(ByVal data As Uri)
        MyBase.New(data)
    End Sub
#End Region

#Region " Public Property(ies) "
    ''' <summary>
    ''' Gets or sets the CSS file from which the data is read.
    ''' </summary>
    <System.ComponentModel.DisplayName("File")> _
    <OpenFile()> _
    <System.ComponentModel.Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.Category("Location")> _
    <System.ComponentModel.Description("The File resource referenced by the URI.")> _
    <FileDialogFilter("CSS files (*.css)|*.css|All files (*.*)|*.*")> _
    <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.All)> _
    Public Overrides Property File() As String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As String)
            MyBase.File = value
        End Set
    End Property
#End Region

End Class
