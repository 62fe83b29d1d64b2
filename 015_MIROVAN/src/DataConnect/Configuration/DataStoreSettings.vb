' Holds the data store choice (type, connection string, identifier and file) as an
' XML-serializable settings object, with a shared event that any caller can raise through
' OnDataStoreChanged. FormMetrics only supplies two fixed identifier strings to its FormSettings
' base.
Imports System.Web
Imports System.Web.UI
Imports System.Xml.Serialization
Imports MIROVAN.DataConnect.Core
Namespace DataConnect.Configuration
<Serializable(), XmlRoot("DataStoreSettings"), XmlType(TypeName:="DataStoreSettings")> Public Class Settings
    Inherits SettingsBase

    Public Shared Event DataStoreChanged()

    Public Shared Sub OnDataStoreChanged()
        RaiseEvent DataStoreChanged()
    End Sub

    Public Sub New()
    End Sub

    ''' <summary>
    ''' XML serialization skips this property, so it is not saved and is empty after loading.
    ''' </summary>
    <XmlIgnore()> Public Property DefaultDataStoresPath As String

    Public Property DataStoreType As DataSourceTypes

    Public Property DataStoreConnectionString As String

    Public Property DataStoreGUID As String

    Public Property DataStoresFile As String
End Class

Public Class FormMetrics
    Inherits MIROVAN.UtilityLibrary.FormSettings

    Protected Overrides Function CompanyId() As String
        Return "WelnoTix"
    End Function

    Protected Overrides Function AppId() As String
        Return "DataConnect"
    End Function

End Class
End Namespace
