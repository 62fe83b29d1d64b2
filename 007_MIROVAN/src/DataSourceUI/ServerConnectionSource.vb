' Edits a server database connection through five text boxes for host, port, database, user and
' password, turning them into a connection string and back. Reading the string writes each filled
' box under one fixed key. Setting it fills each box from the first accepted spelling of its key,
' so strings that use other common names still load. Testing is passed to the licensing provider
' with the control itself, and the advanced form's options persist in a private field between
' calls.
Namespace DataSourceUI
''' <summary>
''' User control for firebird 2.1 connectivity
''' </summary>
<System.ComponentModel.LicenseProvider(GetType(LicensingModel.DataStoreLicenseProvider))> _
Partial Friend Class ServerConnectionSource
    Inherits ConnectionTestControl

#Region " Constructors "

    ''' <summary>
    ''' Runs once for the type before its first use; a failed license check throws here, so no
    ''' instance can be built without a license.
    ''' </summary>
    Shared Sub New()

        System.ComponentModel.LicenseManager.Validate(GetType(ServerConnectionSource))

    End Sub

    Public Sub New()

        InitializeComponent()

    End Sub

#End Region

#Region " Properties "

    Public Overrides ReadOnly Property DefaultTitle() As String
        Get
            Return "Database Connection"
        End Get
    End Property

    ''' <summary>
    ''' Options from the advanced form, starting as Nothing; they are handed back to the form each
    ''' time it opens, so earlier choices reappear.
    ''' </summary>
    Private _options As Object

    Public Overrides ReadOnly Property ConnectionProperties() As System.Data.Common.DbConnectionStringBuilder
        Get
            Return Nothing
        End Get
    End Property

    Public Overrides Property ConnectionString() As String
        Get
            ' Firebird's keys, each box under its own; empty boxes are left out.
            Dim builder As New System.Data.Common.DbConnectionStringBuilder()
            If tbHost.Text <> "" Then builder("DataSource") = tbHost.Text
            If tbPort.Text <> "" Then builder("Port") = tbPort.Text
            If tbDatabase.Text <> "" Then builder("Database") = tbDatabase.Text
            If tbUserName.Text <> "" Then builder("User") = tbUserName.Text
            If tbPassword.Text <> "" Then builder("Password") = tbPassword.Text
            Return builder.ConnectionString
        End Get
        Set(ByVal Value As String)
            ' A malformed string makes the builder throw before any box changes; key lookups on
            ' this builder ignore case.
            Dim builder As New System.Data.Common.DbConnectionStringBuilder()
            builder.ConnectionString = Value
            ' Each box takes the first key found and becomes empty when none is present, so
            ' "Server=db1;Uid=sa" gives host db1 and user sa, and clears port, database and
            ' password.
            tbHost.Text = FirstValue(builder, "DataSource", "Data Source", "Host", "Server")
            tbPort.Text = FirstValue(builder, "Port")
            tbDatabase.Text = FirstValue(builder, "Database", "Initial Catalog")
            tbUserName.Text = FirstValue(builder, "User", "User Id", "UserID", "Uid", "Username")
            tbPassword.Text = FirstValue(builder, "Password", "Pwd")
        End Set
    End Property

    ''' <summary>
    ''' Keys are tried in the order given and the first one present wins, even if a later one also
    ''' appears; with no match the result is an empty string.
    ''' </summary>
    Private Shared Function FirstValue(ByVal builder As System.Data.Common.DbConnectionStringBuilder, ByVal ParamArray keys() As String) As String
        For Each key As String In keys
            If builder.ContainsKey(key) Then Return CStr(builder(key))
        Next
        Return ""
    End Function

#End Region

#Region " Supporting Properties "

    Public Overrides ReadOnly Property ServerName() As String
        Get
            Return tbHost.Text
        End Get
    End Property

    Public Overrides ReadOnly Property DataBase() As String
        Get
            Return tbDatabase.Text
        End Get
    End Property

    ''' <summary>
    ''' Each read runs the full connection test again; the result is not stored.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Overrides ReadOnly Property IsValid() As Boolean
        Get
            Return TestConnection()
        End Get
    End Property

#End Region

#Region " Public Methods "

    Public Function GetConnectionDescription() As String

        ' For example, "sales@localhost".
        Return String.Format("{0}@{1}", DataBase, ServerName)

    End Function

    ''' <summary>
    ''' Only the five boxes are emptied; the advanced options in _options stay as they were.
    ''' </summary>
    Public Sub ClearConnectionSettings()

        tbHost.Clear()
        tbUserName.Clear()
        tbPassword.Clear()
        tbPort.Clear()
        tbDatabase.Clear()

    End Sub

    Public Overrides Function TestConnection() As Boolean

        Return LicensingModel.DataStoreLicenseProvider.ValidateConnectionProperties(Me, True)

    End Function

    Public Overrides Sub ShowAdvancedProperties()

        MyBase.ShowAdvancedProperties()

        ' The form opens with the current options, and a Nothing result leaves the previous
        ' options in place.
        With LicensingModel.DataStoreLicenseProvider.ShowAdvancedPropertyForm(_options, False, "Firebird Advanced Connection Properties")

            If (Not .Options Is Nothing) Then _options = .Options

        End With

    End Sub

#End Region

#Region " UI Event Handlers "

    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal p As System.EventArgs)

        TestConnection()

    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ClearConnectionSettings()

    End Sub

    Private Sub cmdAdvanced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ShowAdvancedProperties()

    End Sub

#End Region

End Class
End Namespace
