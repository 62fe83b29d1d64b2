' Holds one DataEncryption value that XmlSerializer writes and reads under a DataSettings root
' element, together with whatever SettingsBase adds.
Imports System.Xml.Serialization

Namespace DataAssetEngine.Configuration

    <Serializable()> <XmlType(TypeName:="DataSettings")> <XmlRoot("DataSettings")> Public Class Settings
        Inherits SettingsBase

#Region " Data Encryption "

        Private encryptionData As UtilityLibrary.DataEncryption
        Public Overloads Property DataEncryption() As UtilityLibrary.DataEncryption
            Get
                Return Me.encryptionData
            End Get
            Set(ByVal Value As UtilityLibrary.DataEncryption)

                Me.encryptionData = Value
            End Set
        End Property

#End Region

#Region " Class Methods "

        ''' <summary>
        ''' XmlSerializer needs this public parameterless constructor to create the object when
        ''' reading.
        ''' </summary>
        Public Sub New()
        End Sub

#End Region

    End Class

End Namespace
