' Takes a web link or local HTML file path in a text box as the connection string, and keeps a
' scraper builder whose File mirrors that text. The builder is created on demand and resynced
' whenever the connection string is set or the advanced form opens. Testing tries to open the link
' or file and reports the outcome through TestResult, while IsValid only checks that some text is
' present.
Imports MIROVAN.DataURIHelper

Namespace DataUriScraperEditorDesigner
Partial Friend Class DataUriScraperEditorControl
    Inherits ConnectionTestControl

    Shared Sub New()

        System.ComponentModel.LicenseManager.Validate(GetType(DataUriScraperEditorControl))

    End Sub

    Private _ConnectionStringContents As DataWebScraperBuilder

    Public Function GetScraperBuilder() As DataWebScraperBuilder
        ' Nothing until SetScraperBuilder is called or a connection string is set.
        Return _ConnectionStringContents
    End Function

    Public Sub SetScraperBuilder(ByVal value As DataWebScraperBuilder)
        _ConnectionStringContents = value
    End Sub

    Public Overrides ReadOnly Property DefaultTitle As String
        Get
            Return "Postgres Connection"
        End Get
    End Property

#Region " Properties "

    Public Overrides Property ConnectionString As String
        Get
            Return DataUriTextBox.Text
        End Get
        Set(value As String)
            DataUriTextBox.Text = value
            ' Keeps the builder's File in step with the new text, creating the builder if needed.
            CheckForScraper()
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
            ' A link must be given; reading this does not fetch it.
            Return DataUriTextBox.Text.Trim().Length > 0
        End Get
    End Property

#End Region

#Region " Public Methods "

    Public Overrides Function TestConnection() As Boolean

        ' A web link is fetched; anything else is read as a local file.
        Dim link As Uri = Nothing
        Try
            If Uri.TryCreate(DataUriTextBox.Text, UriKind.Absolute, link) AndAlso link.Scheme <> Uri.UriSchemeFile Then
                ' Only getting a response matters; it is disposed at once without reading the
                ' body.
                Using response As System.Net.WebResponse = System.Net.WebRequest.Create(link).GetResponse()
                End Using
            Else
                Using stream As IO.Stream = IO.File.OpenRead(DataUriTextBox.Text)
                End Using
            End If
        Catch ex As Exception
            ' Any failure, such as an empty box making OpenRead throw, a missing file or a network
            ' error, is handed to TestResult.
            Return TestResult(ex)
        End Try
        Return TestResult(Nothing)
    End Function

    Public Overrides Sub ShowAdvancedProperties()

        ' Makes sure the builder exists and holds the current text before the form receives it;
        ' the form's return value is not used.
        CheckForScraper()
        LicensingModel.DataStoreLicenseProvider.ShowAdvancedPropertyForm(_ConnectionStringContents, False, Me.DefaultTitle)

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

        Using dlg As New OpenFileDialog With {.Filter = "HTML files (*.htm;*.html)|*.htm;*.html|All files (*.*)|*.*"}
            ' Going through ConnectionString rather than the text box keeps the builder in sync; a
            ' cancelled dialog changes nothing.
            If dlg.ShowDialog(Me) = DialogResult.OK Then ConnectionString = dlg.FileName
        End Using

    End Sub

#End Region


    ''' <summary>
    ''' Needs a builder to exist; CheckForScraper, its only caller, creates one first.
    ''' </summary>
    Private Sub SetLink()

        ' The builder's location is the link in the text box.
        _ConnectionStringContents.File = DataUriTextBox.Text

    End Sub

    Private Sub CheckForScraper()

        ' An existing builder is reused, so only its File changes and its other settings stay.
        If _ConnectionStringContents Is Nothing Then _ConnectionStringContents = New DataWebScraperBuilder()
        SetLink()

    End Sub
End Class
End Namespace
