Imports MIROVAN.DataURIHelper

Namespace DataUriScraperEditorDesigner
Partial Friend Class DataUriScraperEditorControl
    Inherits ConnectionTestControl

    Shared Sub New()

        ' The license check runs once per type. A LicenseException here stops the control from
        ' being used.
        System.ComponentModel.LicenseManager.Validate(GetType(DataUriScraperEditorControl))

    End Sub

    Private _ConnectionStringContents As DataWebScraperBuilder

    Public Function GetScraperBuilder() As DataWebScraperBuilder
        ' There is no lazy creation here, so this returns Nothing until SetScraperBuilder is
        ' called.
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
            ' The value is read straight from the text box without any checks, so it follows every
            ' edit.
            Return DataUriTextBox.Text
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
            ' TestConnection always returns True, so IsValid is always True.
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

#End Region


    Private Sub SetLink()

    End Sub

    Private Sub CheckForScraper()

    End Sub
End Class
End Namespace
