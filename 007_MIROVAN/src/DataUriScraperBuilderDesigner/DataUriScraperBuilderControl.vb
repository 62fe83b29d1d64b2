' Shows the web scraper builder file this control holds, and uses that file's link as the
' connection string. The file object is made on first request, so the getter never returns
' Nothing, and the setter can swap it. When the control loads, a path kept in the application
' settings is wrapped in a new file object. Its link and local path are shown only if that file
' exists on disk. Server and database names are empty and testing reports success.
Imports MIROVAN.DataURIHelper

Namespace DataUriScraperBuilderDesigner
Partial Friend Class DataUriScraperBuilderControl
    Inherits ConnectionTestControl

    Shared Sub New()

        System.ComponentModel.LicenseManager.Validate(GetType(DataUriScraperBuilderControl))

    End Sub

    ''' <summary>
    ''' Set from the settings on load or by SetScraperBuilderFile; passing Nothing there makes the
    ''' next get build a fresh empty file.
    ''' </summary>
    Private _connectionstring As DataWebScraperBuilderFile

    Public Function GetScraperBuilderFile() As DataWebScraperBuilderFile
        If (_connectionstring Is Nothing) Then _connectionstring = New DataWebScraperBuilderFile
        Return _connectionstring
    End Function

    Public Sub SetScraperBuilderFile(ByVal value As DataWebScraperBuilderFile)
        _connectionstring = value
    End Sub


#Region " Properties "

    Public Overrides ReadOnly Property DefaultTitle As String
        Get
            Return "Web Data Scraper"
        End Get
    End Property

    Public Overrides Property ConnectionString As String
        Get
            ' Reading the connection string can create the empty file object as a side effect.
            Return GetScraperBuilderFile().URIString
        End Get
        Set(value As String)

        End Set
    End Property


#End Region

#Region " Supporting Properties "

    Public Overrides ReadOnly Property ServerName As String
        Get
            Return String.Empty
        End Get
    End Property

    Public Overrides ReadOnly Property DataBase As String
        Get
            Return String.Empty
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Overrides ReadOnly Property IsValid As Boolean
        Get
            ' TestConnection here returns True, so this is always True.
            Return TestConnection()
        End Get
    End Property

#End Region

#Region " Public Methods "


    Public Overrides Function TestConnection() As Boolean

        Return True
    End Function

    Public Overrides Sub ShowAdvancedProperties()

    End Sub

#End Region

#Region " UI Event Handlers "

    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal p As System.EventArgs)

        TestConnection()

    End Sub

    Private Sub cmdAdvanced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ShowAdvancedProperties()

    End Sub

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click

    End Sub

    Private Sub DataUriScraperBuilderControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The last web scraper file, if one was kept, is shown when the control opens.
        CheckForScraper()
    End Sub

#End Region


    Private Sub SetLink()
        ' The text box and label are filled only when the file at LocalPath exists on disk.
        ' Otherwise they keep their previous text.
        Dim url As DataWebScraperBuilderFile = GetScraperBuilderFile()
        'Check to see if we have a link.
        If (url Is Nothing OrElse Not IO.File.Exists(url.LocalPath)) Then
            Return
        Else
            Me.DataUriTextBox.Text = url.URIString
            Me.lblDataURI.Text = url.LocalPath
        End If

    End Sub

    Private Sub CheckForScraper()
        Dim ofile As String = My.Settings.LastWebscraper
        ' An unset or empty setting means no file was kept, and whatever is shown stays as it is.
        If String.IsNullOrEmpty(ofile) Then Return
        ' Replaces any file object held before, even when SetLink then finds no file on disk.
        SetScraperBuilderFile(New DataWebScraperBuilderFile(ofile))
        SetLink()


    End Sub
End Class
End Namespace
