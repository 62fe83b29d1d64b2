' Wraps a DataConnectionForm as a designer component. The caller sets a data source type and
' connection string, or a whole DataConnectionBase; ShowDialog builds and shows the form from them
' and, on OK, PopulateData reads the chosen type and string back and splits out server, database,
' user and password. TestConnection opens a provider-specific connection, or checks that the named
' file or folder exists, and reports the outcome in a message box. The license is checked once,
' before the type is first used.
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataConnect.Core
Imports System.ComponentModel
Imports MIROVAN.DataConnect
Imports System.ComponentModel.LicenseProvider

Namespace MIROVAN.DataConnect
<LicenseProvider(GetType(LicensingModel.DataStoreLicenseProvider))> <ToolboxBitmap(GetType(DataConnectDialog), "DataProperties.bmp")> Public Class DataConnectDialog
  Inherits Component

#Region " Public Properties "
  Private _DataSourceType As DataSourceTypes
  Private _ConnectionString As String
  Private _ServerName As String
  Private _Database As String
  Private _UserID As String
  Private _Password As String
  Private _Text As String
  Private _Title As String
  Private _StartPosition As FormStartPosition
  Private _DataConnection As DataConnectionBase
  Private _DisableExtendedProviders As Boolean
  ''' <summary>
  ''' Each ShowDialog call replaces FilteredProviders with the form's array before the form is
  ''' shown.
  ''' </summary>
  Public FilteredProviders() As DataSourceTypes
  Public AllowedProviders() As DataSourceTypes
  Private _LockDataSourceType As Boolean
  Private _HideDataSourceTypeProperties As Boolean

  Public Property DataConnection() As DataConnectionBase
    Get
      Return _DataConnection
    End Get
    Set(ByVal value As DataConnectionBase)
      ' Setting Nothing stores it but keeps the earlier type and connection string; any other
      ' value copies its type and string into this dialog, overwriting what was set before.
      _DataConnection = value

      If _DataConnection Is Nothing Then
        Exit Property
      End If

      _DataSourceType = _DataConnection.DataSourceType
      _ConnectionString = _DataConnection.ConnectionString
    End Set
  End Property

  Public Property DisableExtendedProviders() As Boolean
    Get
      Return _DisableExtendedProviders
    End Get
    Set(ByVal value As Boolean)
      _DisableExtendedProviders = value
    End Set
  End Property

  Public Property LockDataSourceType() As Boolean
    Get
      Return _LockDataSourceType
    End Get
    Set(ByVal value As Boolean)
      _LockDataSourceType = value
    End Set
  End Property

  Public Property HideDataSourceTypeProperties() As Boolean
    Get
      Return _HideDataSourceTypeProperties
    End Get
    Set(ByVal value As Boolean)
      _HideDataSourceTypeProperties = value
    End Set
  End Property

  ''' <summary>
  ''' The attribute only tells the designer which value needs no serialization; the field starts at
  ''' the enum's zero value unless a constructor sets it.
  ''' </summary>
  <DisplayName("Data Source Type")> _
  <Category("Data")> _
  <DefaultValue(GetType(DataSourceTypes), "Microsoft SQL Server")> _
  <Description("Gets or sets the Data Source Type associated with the Data Connection.")> Public Property DataSourceType() As DataSourceTypes
    Get
      Return _DataSourceType
    End Get
    Set(ByVal value As DataSourceTypes)
      _DataSourceType = value
    End Set
  End Property

  <Description("The Windows Default Location of the Connection Dialog.")> _
  <DefaultValue(GetType(FormStartPosition), "WindowsDefaultLocation")> _
  <DisplayName("Start Position")> _
  <Category("Behavior")> _
  Public Property StartPosition() As FormStartPosition
    Get
      Return _StartPosition
    End Get
    Set(ByVal value As FormStartPosition)
      _StartPosition = value
    End Set
  End Property

  <DisplayName("Connection String")> _
  <Category("Data")> _
  <Description("Gets or sets the Connection String associated with the Data Connection.")> Public Property ConnectionString() As String
    Get
      Return _ConnectionString
    End Get
    Set(ByVal value As String)
      _ConnectionString = value
    End Set
  End Property

  ''' <summary>
  ''' Server, database, user and password have no setters; within this class they are filled only by
  ''' PopulateData, after an OK from the form.
  ''' </summary>
  <DisplayName("Server Name")> _
  <Description("The Name of the Server used in the Connection String.")> _
  <Category("Data")> _
  <[ReadOnly](True)> Public ReadOnly Property ServerName() As String
    Get
      Return _ServerName
    End Get
  End Property

  <Category("Data")> _
  Public ReadOnly Property Database() As String
    Get
      Return _Database
    End Get
  End Property

  <Category("Data")> _
  Public ReadOnly Property UserID() As String
    Get
      Return _UserID
    End Get
  End Property

  <Category("Data")> _
  Public ReadOnly Property Password() As String
    Get
      Return _Password
    End Get
  End Property

  ''' <summary>
  ''' Initialize sets the same text as the DefaultValue, so the designer does not serialize an
  ''' unchanged caption; ShowDataConnect puts it on the form.
  ''' </summary>
  <Category("Appearance")> _
  <DefaultValueAttribute("Connection String Dialog")> Public Property Text() As String
    Get
      Return _Text
    End Get
    Set(ByVal value As String)
      _Text = value
    End Set
  End Property

  <Category("Appearance")> Public Property Title() As String
    Get
      Return _Title
    End Get
    Set(ByVal value As String)
      _Title = value
    End Set
  End Property
#End Region

#Region " Public Constructors "
  Shared Sub New()
    LicenseManager.Validate(GetType(DataConnectDialog))
  End Sub

  Public Sub New()
    Initialize()
  End Sub

  ''' <summary>
  ''' Only the type is stored before Initialize, which sets display defaults and leaves the type
  ''' alone.
  ''' </summary>
  Public Sub New(ByVal initialProvider As DataSourceTypes)
    _DataSourceType = initialProvider
    Initialize()
  End Sub

  Public Sub New(ByVal initialProvider As DataSourceTypes, ByVal connectionString As String)
    _DataSourceType = initialProvider
    _ConnectionString = connectionString
    Initialize()
  End Sub
#End Region

#Region " Public Methods "
  ''' <summary>
  ''' Sets only the start position, caption and title, leaving any type and connection string a
  ''' constructor stored.
  ''' </summary>
  Private Sub Initialize()
    _StartPosition = FormStartPosition.WindowsDefaultLocation
    _Text = "Connection String Dialog"
    _Title = ""
  End Sub

  Public Sub PopulateData(ByVal DataConnectionForm As DataConnectionForm)

    _DataSourceType = DataConnectionForm.SelectedDataSourceType
    ' Going through the property replaces any earlier connection; its setter copies the string
    ' before the next step assigns it, so the string is read back again afterwards.
    DataConnection = New DataConnectionBase(_DataSourceType)
    DataConnection.ConnectionString = DataConnectionForm.connectionString
    _ConnectionString = DataConnection.ConnectionString

    ' Server, database, user and password as the connection string names them (a file source: its
    ' folder and file name); an empty string names none.
    _ServerName = Nothing
    ' All four parts are cleared first, so an empty string leaves none of them from an earlier
    ' call.
    _Database = Nothing
    _UserID = Nothing
    _Password = Nothing
    If String.IsNullOrEmpty(_ConnectionString) Then Exit Sub
    ' The type crosses to the other enum by its integer value, so both DataSourceTypes enums need
    ' the same number for the same kind of source.
    Dim source As New MIROVAN.DataEngine.Core.DataSource(CType(CInt(_DataSourceType), MIROVAN.DataEngine.Core.DataSourceTypes), _ConnectionString)
    _ServerName = source.Location
    _Database = source.Name
    ' User and password are looked up only for database sources; file sources keep just the
    ' location and name set above.
    If source.IsDataBase Then
      Dim builder As New System.Data.Common.DbConnectionStringBuilder()
      Dim value As Object = Nothing
      Try
        builder.ConnectionString = _ConnectionString
        ' Keys are tried in this order and the first one present wins; DbConnectionStringBuilder
        ' matches keys without regard to case, so "Server=x;uid=sa;User=admin" gives a user ID of
        ' "sa".
        For Each key As String In New String() {"User ID", "Uid", "Username", "User Name", "User"}
          If builder.TryGetValue(key, value) Then _UserID = Convert.ToString(value) : Exit For
        Next
        For Each key As String In New String() {"Password", "Pwd"}
          If builder.TryGetValue(key, value) Then _Password = Convert.ToString(value) : Exit For
        Next
      Catch ex As ArgumentException
        ' A string that is no list of keys names no user or password.
      End Try
    End If

  End Sub

  Public Sub TestConnection()
    ' Opens the connection (or finds the file or folder) the dialog describes and tells the user
    ' whether that worked, or why not.
    Dim connection As System.Data.IDbConnection = Nothing
    Try
      ' Each database type gets its own provider's connection; for file and folder types no
      ' connection is made and the existence check is the whole test.
      Select Case _DataSourceType
        Case DataSourceTypes.MySQL
          connection = New MySql.Data.MySqlClient.MySqlConnection(_ConnectionString)
        Case DataSourceTypes.Postgre
          connection = New Npgsql.NpgsqlConnection(_ConnectionString)
        Case DataSourceTypes.Microsoft_SQL_Server
          connection = New System.Data.SqlClient.SqlConnection(_ConnectionString)
        Case DataSourceTypes.Microsoft_Access, DataSourceTypes.OleDB
          connection = New System.Data.OleDb.OleDbConnection(_ConnectionString)
        Case DataSourceTypes.ODBC
          connection = New System.Data.Odbc.OdbcConnection(_ConnectionString)
        Case DataSourceTypes.Dir_To_XML
          ' For Dir_To_XML the connection string is taken as a folder path.
          If Not IO.Directory.Exists(_ConnectionString) Then Throw New IO.DirectoryNotFoundException("Could not find directory """ & _ConnectionString & """.")
        Case DataSourceTypes.XML, DataSourceTypes.CSV, DataSourceTypes.XLS, DataSourceTypes.XLSX, DataSourceTypes.JSon
          If Not IO.File.Exists(_ConnectionString) Then Throw New IO.FileNotFoundException("Could not find file """ & _ConnectionString & """.")
        ' Types without a test throw, so they are reported as a failure rather than a success.
        Case Else
          Throw New NotSupportedException("No test for " & _DataSourceType.ToString() & " data sources.")
      End Select
      ' Open runs inside the Try, so a refused login or an unreachable server reaches the failure
      ' message with the provider's own text.
      If connection IsNot Nothing Then connection.Open()
      MessageBox.Show("Test Connection Succeeded :-)", "Test Connection", MessageBoxButtons.OK, MessageBoxIcon.Information)
    Catch ex As Exception
      MessageBox.Show("Test Connection Failed! :-(" & Environment.NewLine & ex.Message, "Test Connection", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    Finally
      ' Runs on success and failure, so an opened connection is always closed and released.
      If connection IsNot Nothing Then connection.Dispose()
    End Try
  End Sub

  Public Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window) As DialogResult
    Dim dataConnectionForm As DataConnectionForm

    If DataConnection Is Nothing Then
      ' The form starts on the type and connection string the caller set on this dialog.
      dataConnectionForm = New DataConnectionForm(DisableExtendedProviders)
      dataConnectionForm.SelectedDataSourceType = _DataSourceType
      dataConnectionForm.ConnectionString = _ConnectionString
    Else
      ' The form is built from the connection alone, so a type or string set on this dialog after
      ' DataConnection was assigned is not used, and DisableExtendedProviders is not passed.
      dataConnectionForm = New DataConnectionForm(DataConnection)
    End If

    FilteredProviders = dataConnectionForm.FilteredProviders

    ' Caption and start position are set before the form is shown, since StartPosition only takes
    ' effect at display.
    ShowDataConnect(dataConnectionForm)

    Try
      ' Any result other than OK, such as closing the window, is returned as Cancel and leaves
      ' this dialog's values as they were.
      If dataConnectionForm.ShowDialog(owner) <> DialogResult.OK Then
        Return DialogResult.Cancel
      End If

      ' The form is read before Finally disposes it; reversing the order would read a disposed
      ' form.
      PopulateData(dataConnectionForm)
    Finally
      ' Finally disposes the form on both paths, including the early Cancel return.
      dataConnectionForm.Dispose()
    End Try

    Return DialogResult.OK

  End Function

#End Region

#Region " Private Methods "

  Private Sub ShowDataConnect(ByVal DataConnectionForm As DataConnectionForm)
    DataConnectionForm.Text = _Text
    DataConnectionForm.StartPosition = _StartPosition
  End Sub

#End Region

  ''' <summary>
  ''' Passing Nothing shows the form without an owner window.
  ''' </summary>
  Public Function ShowDialog() As DialogResult
    Return ShowDialog(Nothing)
  End Function

End Class
End Namespace
