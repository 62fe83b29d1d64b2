Imports System.ComponentModel

''' <summary>
''' Builder for writing an XLS file. It adds nothing to the base class except the File
''' property's save dialog.
''' </summary>
<Serializable(),
LicenseProvider(GetType(MIROVAN.DataURIHelper.ComponentsLicenseProvider))> _
Public Class DataXLSBuilderWrite
    Inherits DataURIBuilder

    ''' <summary>
    ''' Runs once, on first use of the type. A failed license check makes that use throw a
    ''' TypeInitializationException.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(DataXLSBuilderWrite))
    End Sub

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Creates a new DataXLSBuilderWrite instance based on the specified string.
    ''' </summary>
    ''' <param name="value">The URI string used to construct the DataXLSBuilderWrite.</param>
    Public Sub New(ByVal value As String)
        MyBase.New(value)
    End Sub

    ''' <summary>
    ''' Creates a new <see cref="DataXLSBuilderWrite"/> instance with the specified <see cref="T:System.Uri"/> instance.
    ''' </summary>
    ''' <param name="uri">A <see cref="T:System.Uri"/>.</param>
    Public Sub New(ByVal uri As Uri)
        MyBase.New(uri)
    End Sub

    ''' <summary>
    ''' Overridden only to attach a save-file dialog for XLS files in the grid. Storage stays in
    ''' the base class.
    ''' </summary>
    <Description("The File resource referenced by the URI."), FileDialogFilter("XLS files (*.xls)|*.xls|All files (*.*)|*.*"), Category("Location"), DisplayName("File"), Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)), RefreshProperties(RefreshProperties.All), SaveFile()> Public Overrides Property File() As String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As String)
            MyBase.File = value
        End Set
    End Property
End Class
