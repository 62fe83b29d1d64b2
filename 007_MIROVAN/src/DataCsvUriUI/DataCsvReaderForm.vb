' Binds a single path text box to a CSV read builder for a connection dialog. The text box is the
' one source of truth: ConnectionString, ServerName and DataBase all read it. Setting
' ConnectionString or opening the advanced properties copies the text into the builder through
' UpdateBuilder. A builder handed in with SetCsvReader is kept and only its File is overwritten;
' without one, the first sync creates it.
Imports System.IO
Imports System.ComponentModel

Imports MIROVAN.DataURIHelper

Namespace DataCsvUriUI
Friend Class DataCsvReaderForm
    Inherits ConnectionTestControl

#Region "Fields"

    ''' <summary>
    ''' Set through SetCsvReader, or made by UpdateBuilder when the path is set first.
    ''' </summary>
    Private _DataURIBuilder As DataCSVBuilderRead
#End Region

    Shared Sub New()
        ' License validation runs once, in the type initializer, before any instance exists; if it
        ' throws, the form cannot be created.
        LicenseManager.Validate(GetType(DataCsvReaderForm))
    End Sub

    Public Function GetCsvReader() As DataCSVBuilderRead
        ' Returns Nothing until SetCsvReader or a sync through UpdateBuilder has run.
        Return _DataURIBuilder
    End Function

    Public Sub SetCsvReader(ByVal value As DataCSVBuilderRead)
        _DataURIBuilder = value
    End Sub

    Public Overrides ReadOnly Property DefaultTitle() As String
        Get
            Return My.Resources.ResStrings.IDS_DefaultCsvDataSource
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
            ' Example: C:\data\sales.csv gives sales as the database name.
            Return System.IO.Path.GetFileNameWithoutExtension(Me.DataUriTextBox.Text)
        End Get
    End Property

    <Browsable(False)>
    Public Overrides ReadOnly Property IsValid() As Boolean
        Get
            ' Whitespace-only text counts as empty; whether the file exists is left to
            ' TestConnection.
            Return Me.DataUriTextBox.Text.Trim().Length > 0
        End Get
    End Property

    Public Overrides Function TestConnection() As Boolean
        Try
            ' The file is opened and its first line read.
            Using reader As New StreamReader(Me.DataUriTextBox.Text)
                reader.ReadLine()
            End Using
        Catch ex As Exception
            Return TestResult(ex)
        End Try
        Return TestResult(Nothing)
    End Function

    Public Overrides Sub ShowAdvancedProperties()
        ' Syncing first means the property form sees the current path and always gets a builder,
        ' never Nothing.
        Me.UpdateBuilder()
        LicensingModel.DataStoreLicenseProvider.ShowAdvancedPropertyForm(_DataURIBuilder, False, Me.DefaultTitle)
    End Sub

    Private Sub UpdateBuilder()
        If _DataURIBuilder Is Nothing Then _DataURIBuilder = New DataCSVBuilderRead()
        _DataURIBuilder.File = Me.DataUriTextBox.Text
    End Sub

End Class
End Namespace
