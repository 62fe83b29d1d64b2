Imports System.ComponentModel

Namespace MIROVAN.UtilityLibrary

''' <summary>
''' The password holder that DataEncryption builds on: DataURIHelper's EncryptionBase (the password
''' kept only in encrypted form) with the Changed event, Clear and the stored password lookup that
''' DataEncryption calls.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlType("UtilityEncryptionBase")> _
Public Class EncryptionBase
    Inherits MIROVAN.DataURIHelper.EncryptionBase

    Public Delegate Sub ChangedEventHandler(ByVal sender As Object, ByVal e As EventArgs)

    <NonSerialized()> _
    Public Event Changed As ChangedEventHandler

    ''' <summary>
    ''' Removes the stored password (an empty one is kept, encrypted) and raises Changed.
    ''' </summary>
    Public Sub Clear()
        Me.Password = String.Empty
        Me.OnChanged()
    End Sub

    ''' <summary>
    ''' Raises Changed.
    ''' </summary>
    Public Sub OnChanged()
        RaiseEvent Changed(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The password kept for the application's configuration file
    ''' (DataEncryption.DataEncryptionStorePassword); with encrypted, in the encrypted form.
    ''' </summary>
    Public Shared Function GetPassword(ByVal encrypted As Boolean) As String
        Dim stored As String = DataEncryption.DataEncryptionStorePassword
        If encrypted Then Return EncryptData(stored)
        Return stored
    End Function

End Class

End Namespace
