Imports System.ComponentModel

''' <summary>
''' Wraps a password so a PropertyGrid can show it as plain text in an expandable, read-only row;
''' EncryptionBase.ViewPassword builds one from its current password.
''' </summary>
<LicenseProvider(GetType(ProtectedLicenseProvider))> _
<TypeConverter(GetType(ExpandableObjectConverter))> Public Class ViewPasswordBase

    Shared Sub New()
        LicenseManager.Validate(GetType(ViewPasswordBase))
    End Sub

    ''' <summary>
    ''' Leaves Password as Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal Value As String)
        MyBase.New()
        Password = Value
    End Sub

    Private Passs As String

    <Category("Data Encryption")>
    <Description("View the Encryption Password used for AES Key Generation.")>
    <DisplayName("Password")>
    <[ReadOnly](True)>
    <RefreshProperties([RefreshProperties].All)>
    Public Property Password As String
        Get
            Return Passs
        End Get
        Set(ByVal value As String)
            Passs = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        ' Returns the password itself, which is what a grid shows as the collapsed value; it is
        ' Nothing when no password was given.
        Return Password
    End Function
End Class
