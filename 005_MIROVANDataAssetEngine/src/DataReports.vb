Imports System.ComponentModel
Imports System.Xml.Serialization

Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataURIHelper
Imports MIROVAN.UtilityLibrary

''' <summary>Represents a Data Reports collection.</summary>
<Serializable()> _
<LicenseProvider(GetType(IPEU_License))> _
Public Class DataReports
  Inherits EngineDataCollectionBase(Of DataReport)

#Region "DataReports"

  ''' <summary>Initializes a new instance of the DataReports class.</summary>
  Public Sub New()
  End Sub

  ''' <summary>Load the Data Reports and Settings into Memory.</summary>
  ''' <returns>Returns a Boolean true value if successful.</returns>
  Public Function LoadAll() As Boolean

    Return True

  End Function

  ''' <summary>Close all the database connections opened by DQM DRS Plan.</summary>
  ''' <returns>Returns a Boolean true value if successful.</returns>
  Public Function CloseConnections() As Boolean

    Return True

  End Function

#End Region

#Region "License Handling"

  ''' <summary>Initializes the License Provider for the class.</summary>
  Shared Sub New()

    ' LicenseManager.Validate throws LicenseException when no valid licence is granted. Because
    ' this runs in the shared constructor, the first use of DataReports instead fails with
    ' TypeInitializationException, and the type stays unusable for the rest of the AppDomain.
    LicenseManager.Validate(GetType(DataReports))

  End Sub

#End Region

End Class
