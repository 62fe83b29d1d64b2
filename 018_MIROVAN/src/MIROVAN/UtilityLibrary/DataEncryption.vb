Option Explicit On
Option Strict On
Imports System.ComponentModel

Namespace MIROVAN.UtilityLibrary
#Region "DataEncryption Class : 08/22/2013"
''' <summary>
''' The shared constructor below runs before any member of this type is first used. A failed licence
''' check there surfaces as a TypeInitializationException, and every later use of the type in the
''' same app domain fails again without re-checking.
''' </summary>
<Serializable()>
<System.ComponentModel.PasswordPropertyText(True)>
<System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))>
<System.ComponentModel.TypeConverter(GetType(MIROVAN.DataURIHelper.EncryptionBasePropertiesConverter))>
Public Class DataEncryption
    Inherits EncryptionBase

#Region "Enumerations"
    ''' <summary>
    ''' These enum values are fixed numbers, and the serializable instance fields store them by
    ''' value. Renumbering changes what previously saved objects mean.
    ''' </summary>
    Public Enum PasswordSources As Integer
        [Default] = 0
        [Private] = 1
    End Enum

    Public Enum PasswordStoreLocations As Integer
        [Global] = 0
        [Private] = 1
    End Enum
#End Region

#Region "Fields"
    ''' <summary>
    ''' This is in the file dialog filter format: description and pattern alternate, separated by
    ''' pipes, so the part count must stay even. It is a public shared field, so any caller can
    ''' replace it for the whole process.
    ''' </summary>
    Public Shared FileExtensions As String = "Encrypted Files (*.ecf)|*.ecf|CSV Files (*.csv)|*.csv|Text Files (*.txt)|*.txt|Application Files (*.dll)|*.dll|Executable Files (*.exe)|*.exe|All Files (*.*)|*.*"

    ''' <summary>
    ''' There is one copy of these settings per app domain. Every DataEncryption instance reads and
    ''' writes the same values.
    ''' </summary>
    Private Shared _DataEncryptionPasswordSource As PasswordSources
    Private Shared _DataEncryptionPassword As String
    Private Shared _DataEncryptionPasswordLocation As PasswordStoreLocations
    Private Shared _DataEncryptionStorePassword As String

    Private _PasswordSource As PasswordSources
    Private _PasswordLocation As PasswordStoreLocations

#End Region

#Region "Constructors"
    ''' <summary>
    ''' The licence must pass before the shared defaults are assigned. If it fails, the shared
    ''' settings are never initialised.
    ''' </summary>
    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(DataEncryption))
        DataEncryptionPasswordSource = PasswordSources.[Default]
        DataEncryptionPassword = ""
        DataEncryptionPasswordLocation = PasswordStoreLocations.[Global]
        DataEncryptionStorePassword = ""
    End Sub
#End Region

#Region "Properties"

#Region "Global"
    ''' <summary>
    ''' Gets or Sets how the PasswordText Property will be used to retrieve the Encryption Password.
    ''' </summary>
    Public Shared Property DataEncryptionPasswordSource() As PasswordSources
        Get
            Return _DataEncryptionPasswordSource
        End Get

        Set(ByVal value As PasswordSources)
            _DataEncryptionPasswordSource = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the Encryption Password for the DataEncryption object.
    ''' </summary>
    Public Shared Property DataEncryptionPassword() As String
        Get
            Return _DataEncryptionPassword
        End Get
        Set(ByVal value As String)
            _DataEncryptionPassword = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets where to store the Encryption Password.  The application configuration file
    ''' or the LicenseKeyProvider.
    ''' </summary>
    Public Shared Property DataEncryptionPasswordLocation() As PasswordStoreLocations
        Get
            Return _DataEncryptionPasswordLocation
        End Get
        Set(value As PasswordStoreLocations)
            _DataEncryptionPasswordLocation = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the Encryption Password stored in the Application Configuration file.
    ''' </summary>
    Public Shared Property DataEncryptionStorePassword() As String
        Get
            Return _DataEncryptionStorePassword
        End Get
        Set(value As String)
            _DataEncryptionStorePassword = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Shadows hides the base member of the same name. Code holding an EncryptionBase reference
    ''' reaches the base property, not this field.
    ''' </summary>
    <Browsable(False)>
    Public Shadows Property PasswordSource() As PasswordSources
        Get
            Return Me._PasswordSource
        End Get
        Set(ByVal value As PasswordSources)
            Me._PasswordSource = value
        End Set
    End Property

    <Browsable(False)>
    Public Shadows Property PasswordLocation() As PasswordStoreLocations
        Get
            Return Me._PasswordLocation
        End Get
        Set(value As PasswordStoreLocations)
            Me._PasswordLocation = value
        End Set
    End Property
#End Region

#Region "Methods"
#Region "Public"

    ''' <summary>
    ''' Removes an encoded password that has been stored.
    ''' </summary>
    Public Shadows Sub Clear()
        MyBase.Clear()
        RaiseEvent Changed(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Gets the Password from the Application Config File.
    ''' </summary>
    ''' <returns>String</returns>
    Public Shared Function GetPassword() As String
        Return EncryptionBase.GetPassword(False)
    End Function

    ''' <summary>
    ''' Raise this object's Changed Event.
    ''' </summary>
    Public Shadows Sub OnChanged()
        MyBase.OnChanged()
        RaiseEvent Changed(Me, EventArgs.Empty)
    End Sub

#End Region

#End Region

#Region "Events"

    ''' <summary>
    ''' Because the event is Shared, handlers attach to the type, not to one instance, and stay
    ''' attached until removed.
    ''' </summary>
    Public Shared Shadows Event Changed As ChangedEventHandler
#End Region

End Class
#End Region
End Namespace
