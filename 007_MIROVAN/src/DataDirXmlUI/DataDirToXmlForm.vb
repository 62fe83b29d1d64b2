' Binds a path text box to a directory-to-XML builder for a connection dialog, much as the CSV
' form binds a file. The text box holds the value that ConnectionString, ServerName and DataBase
' return. UpdateBuilder copies it into the builder's Path when ConnectionString is set and before
' the advanced properties open. That call creates the builder only if SetXmlBuilder has not
' supplied one. TestConnection lists the directory and reports the outcome through TestResult.
Imports System.IO
Imports System.ComponentModel

Imports MIROVAN.DataURIHelper

Namespace DataDirXmlUI
Friend Class DataDirToXmlForm
    Inherits ConnectionTestControl

#Region "Fields"

    ''' <summary>
    ''' Set through SetXmlBuilder, or made by UpdateBuilder when the path is set first.
    ''' </summary>
    Private _DataURIBuilder As DataDirToXMLBuilder
#End Region

    Shared Sub New()
        LicenseManager.Validate(GetType(DataDirToXmlForm))
    End Sub

    Public Function GetXmlBuilder() As DataDirToXMLBuilder
        ' Nothing until SetXmlBuilder is called or the text is first synced.
        Return _DataURIBuilder
    End Function

    Public Sub SetXmlBuilder(ByVal value As DataDirToXMLBuilder)
        _DataURIBuilder = value
    End Sub

    Public Overrides ReadOnly Property DefaultTitle() As String
        Get
            Return My.Resources.ResStrings.IDS_DefaultDirDataSource
        End Get
    End Property

    Public Overrides Property ConnectionString() As String
        Get
            Return Me.DataUriTextBox.Text
        End Get
        Set(ByVal value As String)
            Me.DataUriTextBox.Text = value
            Me.UpdateBuilder()
        End Set
    End Property

    Public Overrides ReadOnly Property ServerName() As String
        Get
            Return Me.DataUriTextBox.Text
        End Get
    End Property

    Public Overrides ReadOnly Property DataBase() As String
        Get
            ' For a directory this is the last folder name with any dot suffix dropped, so
            ' C:\in\exports.v1 gives exports; a trailing separator makes it empty.
            Return System.IO.Path.GetFileNameWithoutExtension(Me.DataUriTextBox.Text)
        End Get
    End Property

    <Browsable(False)>
    Public Overrides ReadOnly Property IsValid() As Boolean
        Get
            ' Only the text is checked here; the directory itself is checked by TestConnection.
            Return Me.DataUriTextBox.Text.Trim().Length > 0
        End Get
    End Property

    Public Overrides Function TestConnection() As Boolean
        Try
            ' The directory is listed.
            Directory.GetFileSystemEntries(Me.DataUriTextBox.Text)
        Catch ex As Exception
            ' A missing or unreadable directory throws, and that exception is what TestResult
            ' reports; the listed entries are discarded.
            Return TestResult(ex)
        End Try
        Return TestResult(Nothing)
    End Function

    Public Overrides Sub ShowAdvancedProperties()
        ' The builder is synced before the form opens, so it is never Nothing there.
        Me.UpdateBuilder()
        LicensingModel.DataStoreLicenseProvider.ShowAdvancedPropertyForm(_DataURIBuilder, False, Me.DefaultTitle)
    End Sub

    Private Sub UpdateBuilder()
        If _DataURIBuilder Is Nothing Then _DataURIBuilder = New DataDirToXMLBuilder()
        _DataURIBuilder.Path = Me.DataUriTextBox.Text
    End Sub
End Class
End Namespace
