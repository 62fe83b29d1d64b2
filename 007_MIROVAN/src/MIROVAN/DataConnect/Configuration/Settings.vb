' Holds the settings that select a data store: its type, connection string, GUID, the file and
' default path of stored data stores. The class is serializable and maps to an XML element named
' DataStoreSettings, leaving out the default path. A shared event, raised through
' OnDataStoreChanged, lets any listener learn that the data store changed without holding an
' instance. The type checks its license once, before first use.
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataConnect
Imports MIROVAN.DataConnect.Core
Imports System.ComponentModel.LicenseProvider
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace MIROVAN.DataConnect.Configuration
''' <summary>
''' XmlType and XmlRoot fix the XML name to DataStoreSettings whatever the class is called, so
''' renaming the class keeps existing files readable.
''' </summary>
<Serializable()> <XmlType(TypeName:="DataStoreSettings")> <XmlRoot("DataStoreSettings")> <LicenseProvider(GetType(LicensingModel.DataStoreLicenseProvider))> Public Class Settings
  Inherits SettingsBase

  Private _DefaultDataStoresPath As String
  Private _DataStoresFile As String
  Private _DataStoreType As DataSourceTypes
  Private _DataStoreConnectionString As String
  Private _DataStoreGUID As String

#Region " Public Properties "

  ''' <summary>
  ''' XmlIgnore keeps this value out of the XML, so a deserialized instance has it as Nothing until
  ''' code sets it.
  ''' </summary>
  <XmlIgnore()> Public Property DefaultDataStoresPath() As String
    Get
      Return _DefaultDataStoresPath
    End Get
    Set(ByVal value As String)
      _DefaultDataStoresPath = value
    End Set
  End Property

  Public Property DataStoreType() As DataSourceTypes
    Get
      Return _DataStoreType
    End Get
    Set(ByVal Value As DataSourceTypes)
      _DataStoreType = Value
    End Set
  End Property

  Public Property DataStoreConnectionString() As String
    Get
      Return _DataStoreConnectionString
    End Get
    Set(ByVal value As String)
      _DataStoreConnectionString = value
    End Set
  End Property

  Public Property DataStoreGUID() As String
    Get
      Return _DataStoreGUID
    End Get
    Set(ByVal value As String)
      _DataStoreGUID = value
    End Set
  End Property
#End Region

#Region " Events "
  ''' <summary>
  ''' The event is Shared, so handlers attach to the type rather than to an instance; the parameter
  ''' named sender carries the event arguments.
  ''' </summary>
  Public Shared Event DataStoreChanged(ByVal sender As DataStoreChangedEventArgs)

  ''' <summary>
  ''' No sender is passed, and each call raises the event with a fresh DataStoreChangedEventArgs.
  ''' </summary>
  Public Shared Sub OnDataStoreChanged()
    RaiseEvent DataStoreChanged(New DataStoreChangedEventArgs)
  End Sub
#End Region

  Public Sub New()

  End Sub

  Public Property DataStoresFile() As String
    Get
      Return _DataStoresFile
    End Get
    Set(ByVal value As String)
      _DataStoresFile = value
    End Set
  End Property

  ''' <summary>
  ''' The shared constructor runs once, before the type is first used; if Validate throws a
  ''' LicenseException the type initializer fails, and every later use of Settings fails with it.
  ''' </summary>
  Shared Sub New()
    LicenseManager.Validate(GetType(Settings))
  End Sub

End Class
End Namespace
