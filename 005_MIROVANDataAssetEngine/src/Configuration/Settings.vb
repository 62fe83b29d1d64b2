' Declares the settings class that serializes under the XML root and type name DataSettings,
' extends SettingsBase with a DataEncryption property, and names CLicenseProvider as its license
' provider.
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports MIROVAN.UtilityLibrary


Namespace Configuration
    <Serializable(), XmlRoot("DataSettings"), XmlType(TypeName:="DataSettings"), System.ComponentModel.LicenseProvider(GetType(CLicenseProvider))> Public Class Settings
        Inherits SettingsBase
#Region "Private Variables"

        Private mDataEncryption As DataEncryption

#End Region

#Region "Properties"
        Public Property DataEncryption() As DataEncryption
            Get

            End Get
            Set(ByVal value As DataEncryption)

            End Set
        End Property
#End Region

    End Class
End Namespace
