' Serializes SettingsBase data under the XML root and type name BackupSettings.
Imports System.Xml.Serialization

Namespace Configuration
    <Serializable()> <XmlType(TypeName:="BackupSettings")> <XmlRoot("BackupSettings")> Public Class Settings
        Inherits SettingsBase

    End Class
End Namespace
