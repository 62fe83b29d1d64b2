Imports System.IO
Imports System.ComponentModel
Imports System.Data.OleDb
Imports MIROVAN.DataConnect.Core.FrameworkSpecific

Namespace DatabaseConnectionUI
Partial Friend Class DatabaseConnectionForm
    Inherits ConnectionTestControl

    Private _ConnectionBuilder As Object

    Shared Sub New()
        ' The licence check runs once per type, before first use. A failed check stops every later
        ' use of this type.
        LicenseManager.Validate(GetType(DatabaseConnectionForm))
    End Sub

    Public Overrides ReadOnly Property DefaultTitle() As String
        Get
            Return My.Resources.ResStrings.IDS_DefaultOleDBDataSource
        End Get
    End Property

    Public Overrides ReadOnly Property ConnectionProperties() As System.Data.Common.DbConnectionStringBuilder
        Get
            ' Nothing in this class writes to this builder.
            Return MyBase.ConnectionProperties
        End Get
    End Property

    Public Overrides Property ConnectionString() As String
        Get
            ' Only the server box is read, so a round trip through ConnectionString keeps none of
            ' the user, password or database entries.
            Return Me.ServerTextBox.Text
        End Get
        Set(ByVal value As String)

            ' Keep any new assignment inside the BeginChange and EndChange pair.
            Me.BeginChange()
            Me.ServerTextBox.Text = value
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
            ' Taken from the server box, not DatabaseTextBox. For example, data\sales.mdb gives
            ' "sales".
            Return System.IO.Path.GetFileNameWithoutExtension(Me.ServerTextBox.Text)
        End Get
    End Property

    <Browsable(False)>
    Public Overrides ReadOnly Property IsValid() As Boolean

        Get
            Return True
        End Get
    End Property

    Public Overrides Function TestConnection() As Boolean
        Return True
    End Function

    Public Overrides Sub ShowAdvancedProperties()
    End Sub

    Private Sub BeginChange()

    End Sub


    Private Sub EndChange()

    End Sub

End Class
End Namespace
