' Edits a connection string through four boxes for server, database, user and password, keeping
' the parsed string in a DbConnectionStringBuilder. Setting ConnectionString parses the string,
' moves each recognised alias out of the builder into its box via TakeValue, and leaves
' unrecognised keys in place. Reading it writes each box back under one canonical key and rebuilds
' the string. Only a non-blank server makes the form valid. TestConnection opens a MySQL
' connection from the current getter result.
Imports System.IO
Imports System.ComponentModel
Imports System.Data.OleDb
Imports MIROVAN.DataConnect.Core.FrameworkSpecific

Namespace DatabaseConnectionUI
Partial Friend Class DatabaseConnectionForm
    Inherits ConnectionTestControl

    ''' <summary>
    ''' Carries keys that have no box from a set to later gets; the getter also writes into it each
    ''' time it is read.
    ''' </summary>
    Private _ConnectionBuilder As New System.Data.Common.DbConnectionStringBuilder()

    Shared Sub New()
        LicenseManager.Validate(GetType(DatabaseConnectionForm))
    End Sub

    Public Overrides ReadOnly Property DefaultTitle() As String
        Get
            Return My.Resources.ResStrings.IDS_DefaultOleDBDataSource
        End Get
    End Property

    Public Overrides ReadOnly Property ConnectionProperties() As System.Data.Common.DbConnectionStringBuilder
        Get
            Return MyBase.ConnectionProperties
        End Get
    End Property

    Public Overrides Property ConnectionString() As String
        Get
            ' Each box goes under its own key; other keys of the last string set are kept.
            _ConnectionBuilder("Server") = Me.ServerTextBox.Text
            _ConnectionBuilder("Database") = Me.DatabaseTextBox.Text
            _ConnectionBuilder("Uid") = Me.UserTextBox.Text
            _ConnectionBuilder("Pwd") = Me.PasswordTextBox.Text
            Return _ConnectionBuilder.ConnectionString
        End Get
        Set(ByVal value As String)

            Me.BeginChange()
            ' Assigning replaces every key in the builder, so nothing from an earlier string
            ' survives.
            _ConnectionBuilder.ConnectionString = value
            ' Example: Data Source=db1;Host=db2;Port=3306 puts db1 in the box and removes both
            ' aliases, so the getter later yields Server=db1 with Port=3306 kept.
            Me.ServerTextBox.Text = TakeValue("Server", "Data Source", "Host")
            Me.DatabaseTextBox.Text = TakeValue("Database", "Initial Catalog")
            Me.UserTextBox.Text = TakeValue("Uid", "User Id", "User")
            Me.PasswordTextBox.Text = TakeValue("Pwd", "Password")
            Me.EndChange()
        End Set
    End Property


    Public Overrides ReadOnly Property ServerName() As String
        Get
            Return Me.ServerTextBox.Text
        End Get
    End Property

    Public Overrides ReadOnly Property DataBase() As String
        Get
            Return Me.DatabaseTextBox.Text
        End Get
    End Property

    Public Overrides ReadOnly Property UserID() As String
        Get
            Return Me.UserTextBox.Text
        End Get
    End Property

    Public Overrides ReadOnly Property Password() As String
        Get
            Return Me.PasswordTextBox.Text
        End Get
    End Property

    <Browsable(False)>
    Public Overrides ReadOnly Property IsValid() As Boolean

        Get
            ' Database, user and password may be blank; only the server is required.
            Return Me.ServerTextBox.Text.Trim().Length > 0
        End Get
    End Property

    Public Overrides Function TestConnection() As Boolean
        ' The Server/Database/Uid/Pwd keys are the MySQL (MariaDB) client's.
        Try
            Using connection As New MySql.Data.MySqlClient.MySqlConnection(Me.ConnectionString)
                ' Opening and disposing is the whole test; any failure is handed to TestResult.
                connection.Open()
            End Using
        Catch ex As Exception
            Return TestResult(ex)
        End Try
        Return TestResult(Nothing)
    End Function

    Public Overrides Sub ShowAdvancedProperties()
    End Sub

    Private Sub BeginChange()
        Me.SuspendLayout()
    End Sub


    Private Sub EndChange()
        Me.ResumeLayout()
    End Sub

    ' The value of the first of these keys that the string holds, taken out of the builder.
    Private Function TakeValue(ByVal ParamArray keys() As String) As String
        ' Stays empty when none of the keys is present, so that box is cleared.
        Dim found As String = ""
        For Each key As String In keys
            ' Key lookup ignores case, as in DbConnectionStringBuilder. Every alias present is
            ' removed, not just the first, so the getter's canonical key ends up the only one.
            If _ConnectionBuilder.ContainsKey(key) Then
                ' The first key in argument order wins, whatever its position in the string.
                If found = "" Then found = CStr(_ConnectionBuilder(key))
                _ConnectionBuilder.Remove(key)
            End If
        Next
        Return found
    End Function

End Class
End Namespace
