Imports System.ComponentModel
Imports System.Data.Common
Imports MIROVAN.DataConnect

Namespace DataSourceDialogs

Partial Friend Class DataSourceConnectionControl

    Private _Initialized As Boolean
    Private _ConnectionProperties As Object

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The hosting dialog shows this as the panel's title when it has no other title to use.
    ''' </summary>
    Public Overrides ReadOnly Property DefaultTitle As String
        Get
            Return "ODBC - Open Database Connectivity"
        End Get
    End Property
    Public Overrides ReadOnly Property ConnectionProperties As System.Data.Common.DbConnectionStringBuilder
        Get
            Return Nothing
        End Get
    End Property
    Public Overrides Property ConnectionString() As String
        Get
            Return Nothing

        End Get
        Set(ByVal value As String)
        End Set
    End Property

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
    ''' <summary>
    ''' Browsable(False) keeps IsValid out of the designer's property grid, because validity is
    ''' computed at run time and is not something to set in the designer.
    ''' </summary>
    <Browsable(False)> _
    Public Overrides ReadOnly Property IsValid As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overrides Function TestConnection() As Boolean
        Return True
    End Function


    Public Overrides Sub ShowAdvancedProperties()
    End Sub


#Region "ConnectionToTheUI"
    Private Sub ConnectionToTheUI()

        ConnectCombo_Drivers()
        ' Binds the user name and password boxes to the UID and PWD entries of
        ' _ConnectionProperties, so whatever is typed there goes into those entries.
        ConnectTextComboToUI(_ConnectionProperties, Me.UserNameTextBox, ODBCConnectionPropertiesHelper.UID, False)
        ConnectTextComboToUI(_ConnectionProperties, Me.PasswordTextBox, ODBCConnectionPropertiesHelper.PWD, False)

        ' These handlers are attached here rather than through Handles clauses, so none of them
        ' fires until ConnectionToTheUI has run, and a second call would attach each one again and
        ' run it twice per event.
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
    End Sub

    Private Sub ProviderListChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Public Sub ResetSettings()
    End Sub

    Private Sub LoadDataSourceNames()
    End Sub

    Private Sub LoadDriverNames()
    End Sub

    Private Sub DSNCombo_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub DSNCombo_Validating(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub DSNCombo_DropDown(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CnnStrDSNTextBox_DSNTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CnnStrTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Function ExtractDriverName(ByVal value As String) As String
        Return Nothing
    End Function

    Private Function ExtractDataSourceName(ByVal value As String) As String
        Return Nothing
    End Function

    Private Function GetConnectionValue(ByVal key As String) As Object
        Return Nothing
    End Function

    Private Sub MainTabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CnnStrLinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    End Sub

    Private Sub BuildDSNButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub BuildButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

End Class

End Namespace
