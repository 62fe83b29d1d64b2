' Edits an ODBC connection string through two tab pages, one for a registered data source name and
' one for a driver with no DSN. A single OdbcConnectionStringBuilder is the model. Handlers write
' single keys into it and echo its ConnectionString into the text boxes, while the
' ConnectionString setter pushes a whole string back into every box. _Initialized holds off the
' key-writing handlers during construction and inside the setter, so those updates don't feed back
' into the builder. Driver and data source lists come from the ODBC registry keys.
Imports System.ComponentModel
Imports System.Data.Common
Imports MIROVAN.DataConnect

Namespace DataSourceDialogs

Partial Friend Class DataSourceConnectionControl

    ''' <summary>
    ''' False until the constructor has wired the handlers, and false again while the
    ''' ConnectionString setter fills the boxes; the key-writing handlers return early while it is
    ''' false.
    ''' </summary>
    Private _Initialized As Boolean
    ''' <summary>
    ''' Declared as Object but set in the constructor to an OdbcConnectionStringBuilder, which
    ''' ConnectionProperties casts back to its base type.
    ''' </summary>
    Private _ConnectionProperties As Object

    Public Sub New()
        InitializeComponent()
        ' The builder must exist before ConnectionToTheUI, which hands it to the UserName and
        ' Password bindings.
        _ConnectionProperties = New System.Data.Odbc.OdbcConnectionStringBuilder()
        ConnectionToTheUI()
        _Initialized = True
    End Sub

    Public Overrides ReadOnly Property DefaultTitle As String
        Get
            Return "ODBC - Open Database Connectivity"
        End Get
    End Property
    Public Overrides ReadOnly Property ConnectionProperties As System.Data.Common.DbConnectionStringBuilder
        Get
            Return DirectCast(_ConnectionProperties, DbConnectionStringBuilder)
        End Get
    End Property
    Public Overrides Property ConnectionString() As String
        Get
            Return ConnectionProperties.ConnectionString

        End Get
        Set(ByVal value As String)
            ' The boxes show the new string's parts; their handlers are held off meanwhile.
            _Initialized = False
            ConnectionProperties.ConnectionString = value
            DSNCombo.Text = ExtractDataSourceName(value)
            DriversCombo.Text = ExtractDriverName(value)
            UserNameTextBox.Text = Convert.ToString(GetConnectionValue(ODBCConnectionPropertiesHelper.UID))
            PasswordTextBox.Text = Convert.ToString(GetConnectionValue(ODBCConnectionPropertiesHelper.PWD))
            CnnStrTextBox.Text = ConnectionProperties.ConnectionString
            ' Both boxes get the same text, and their TextChanged handlers do nothing while
            ' _Initialized is false, so the setter does not call itself again.
            CnnStrDSNTextBox.Text = ConnectionProperties.ConnectionString
            ' For "DSN=Sales" the DSN page is chosen; for "Driver={X}" with no DSN the DSN-less
            ' page is chosen; for an empty string both names are empty, so the DSN page is chosen.
            MainTabControl.SelectedTab = If(DSNCombo.Text <> "" OrElse DriversCombo.Text = "", DSNTabPage, DSNLessTabPage)
            _Initialized = True
        End Set
    End Property

    Public Overrides ReadOnly Property ServerName As String
        Get
            ' The data source name, or the driver where the string names none.
            Return If(ExtractDataSourceName(ConnectionString) <> "", ExtractDataSourceName(ConnectionString), ExtractDriverName(ConnectionString))
        End Get
    End Property
    Public Overrides ReadOnly Property DataBase As String
        Get
            ' Uses the Database key if present, otherwise DBQ. When neither is present,
            ' Convert.ToString turns Nothing into an empty string.
            Return Convert.ToString(If(GetConnectionValue("Database"), GetConnectionValue("DBQ")))
        End Get
    End Property
    <Browsable(False)> _
    Public Overrides ReadOnly Property IsValid As Boolean
        Get
            ' Valid as soon as the string names either a DSN or a driver.
            Return ServerName <> ""
        End Get
    End Property

    ''' <summary>
    ''' The Using block closes the connection after a successful open. TestResult gets the exception
    ''' on failure and Nothing on success.
    ''' </summary>
    Public Overrides Function TestConnection() As Boolean
        Try
            Using connection As New System.Data.Odbc.OdbcConnection(ConnectionString)
                connection.Open()
            End Using
        Catch ex As Exception
            Return TestResult(ex)
        End Try
        Return TestResult(Nothing)
    End Function


    Public Overrides Sub ShowAdvancedProperties()
        LicensingModel.DataStoreLicenseProvider.ShowAdvancedPropertyForm(_ConnectionProperties, False, DefaultTitle)
        ' The form edits the builder in place, so assigning its own string back refreshes every
        ' box and the tab choice.
        Me.ConnectionString = ConnectionProperties.ConnectionString
    End Sub


#Region "ConnectionToTheUI"
    Private Sub ConnectionToTheUI()

        ConnectCombo_Drivers()
        ConnectTextComboToUI(_ConnectionProperties, Me.UserNameTextBox, ODBCConnectionPropertiesHelper.UID, False)
        ConnectTextComboToUI(_ConnectionProperties, Me.PasswordTextBox, ODBCConnectionPropertiesHelper.PWD, False)

        AddHandler DSNCombo.TextUpdate, AddressOf DSNCombo_TextUpdate
        AddHandler DSNCombo.Validating, AddressOf DSNCombo_Validating
        AddHandler DSNCombo.DropDown, AddressOf DSNCombo_DropDown

        AddHandler CnnStrDSNTextBox.TextChanged, AddressOf CnnStrDSNTextBox_DSNTextChanged
        AddHandler CnnStrTextBox.TextChanged, AddressOf CnnStrTextBox_TextChanged
        AddHandler MainTabControl.SelectedIndexChanged, AddressOf MainTabControl_SelectedIndexChanged
        AddHandler CnnStrLinkLabel.LinkClicked, AddressOf CnnStrLinkLabel_LinkClicked
        AddHandler BuildDSNButton.Click, AddressOf BuildDSNButton_Click
        AddHandler BuildButton.Click, AddressOf BuildButton_Click
    End Sub
#End Region

    Private Sub ConnectCombo_Drivers()
        LoadDriverNames()
        AddHandler DriversCombo.SelectedIndexChanged, AddressOf ProviderListChanged
        ' The refresh button reloads only the DSN list; drivers are read once, at construction.
        AddHandler RefreshDSNButton.Click, Sub(sender As Object, e As EventArgs) LoadDataSourceNames()
    End Sub

    Private Sub ProviderListChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not _Initialized Then Return
        ' The name is stored in braces, and ExtractDriverName trims them again, so "SQL Server"
        ' becomes "{SQL Server}" and shows as "SQL Server".
        ConnectionProperties("Driver") = "{" & DriversCombo.Text & "}"
        CnnStrTextBox.Text = ConnectionProperties.ConnectionString
    End Sub

    Public Sub ResetSettings()
        ' An empty string clears the builder and every box, and selects the DSN page.
        Me.ConnectionString = ""
    End Sub

    Private Sub LoadDataSourceNames()
        ' The user's and the machine's data source names, as the ODBC administrator registers them.
        DSNCombo.Items.Clear()
        DSNCombo.Items.AddRange(RegisteredNames(Microsoft.Win32.Registry.CurrentUser, "SOFTWARE\ODBC\ODBC.INI\ODBC Data Sources"))
        DSNCombo.Items.AddRange(RegisteredNames(Microsoft.Win32.Registry.LocalMachine, "SOFTWARE\ODBC\ODBC.INI\ODBC Data Sources"))
    End Sub

    Private Sub LoadDriverNames()
        DriversCombo.Items.Clear()
        DriversCombo.Items.AddRange(RegisteredNames(Microsoft.Win32.Registry.LocalMachine, "SOFTWARE\ODBC\ODBCINST.INI\ODBC Drivers"))
    End Sub

    ''' <summary>
    ''' Gives an empty array when the key is missing, so AddRange adds nothing. The value names
    ''' under these keys are the listed names.
    ''' </summary>
    Private Shared Function RegisteredNames(ByVal root As Microsoft.Win32.RegistryKey, ByVal keyPath As String) As Object()
        Using key As Microsoft.Win32.RegistryKey = root.OpenSubKey(keyPath)
            If key Is Nothing Then Return New Object() {}
            Return key.GetValueNames()
        End Using
    End Function

    Private Sub DSNCombo_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not _Initialized Then Return
        ConnectionProperties("DSN") = DSNCombo.Text
        CnnStrDSNTextBox.Text = ConnectionProperties.ConnectionString
    End Sub

    Private Sub DSNCombo_Validating(ByVal sender As Object, ByVal e As System.EventArgs)
        ' TextUpdate fires only on typing, so running it on Validating also sends a name picked
        ' from the list into the builder.
        DSNCombo_TextUpdate(sender, e)
    End Sub

    Private Sub DSNCombo_DropDown(ByVal sender As Object, ByVal e As System.EventArgs)
        LoadDataSourceNames()
    End Sub

    Private Sub CnnStrDSNTextBox_DSNTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A string typed here replaces the whole connection.
        If _Initialized AndAlso CnnStrDSNTextBox.Focused Then Me.ConnectionString = CnnStrDSNTextBox.Text
    End Sub

    Private Sub CnnStrTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The Focused check lets only the user's typing replace the connection. When the tab
        ' handler assigns Text while _Initialized is true, this box is normally not focused, so
        ' that text is ignored.
        If _Initialized AndAlso CnnStrTextBox.Focused Then Me.ConnectionString = CnnStrTextBox.Text
    End Sub

    Private Function ExtractDriverName(ByVal value As String) As String
        Dim builder As New System.Data.Odbc.OdbcConnectionStringBuilder(value)
        ' Strips the braces so the combo shows the bare driver name.
        Return builder.Driver.Trim("{"c, "}"c)
    End Function

    Private Function ExtractDataSourceName(ByVal value As String) As String
        Return New System.Data.Odbc.OdbcConnectionStringBuilder(value).Dsn
    End Function

    Private Function GetConnectionValue(ByVal key As String) As Object
        Dim value As Object = Nothing
        ' Returns Nothing for an absent key, which lets DataBase fall through from Database to
        ' DBQ.
        If ConnectionProperties.TryGetValue(key, value) Then Return value
        Return Nothing
    End Function

    Private Sub MainTabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Each page shows the connection string as it stands.
        CnnStrTextBox.Text = ConnectionProperties.ConnectionString
        CnnStrDSNTextBox.Text = ConnectionProperties.ConnectionString
    End Sub

    Private Sub CnnStrLinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Each click shows or hides the raw string box on the DSN page.
        CnnStrDSNTextBox.Visible = Not CnnStrDSNTextBox.Visible
    End Sub

    Private Sub BuildDSNButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowAdvancedProperties()
    End Sub

    ''' <summary>
    ''' Both build buttons open the same advanced property form.
    ''' </summary>
    Private Sub BuildButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowAdvancedProperties()
    End Sub

End Class

End Namespace
