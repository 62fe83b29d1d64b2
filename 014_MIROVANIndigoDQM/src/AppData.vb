Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataReportEngine
Imports MIROVAN.DataConnect
Imports MIROVAN.DataConnect.Core
Imports MIROVAN.DataEnginePro.Core
Imports MIROVAN.DataAssetDesigner
''' <summary>
''' The AppData class provides members to manage & access the application's data at runtime
''' </summary>
''' <remarks></remarks>
Public Class AppData
  ''' <summary>
  ''' Public constants are copied into the assemblies that use them when those are compiled, so a
  ''' changed value only reaches callers once they are rebuilt.
  ''' </summary>
  Public Const MAX_DB_CONNECTIONS_CHECK As Integer = 10
  ''' <summary>
  ''' With WithEvents, assigning a new instance detaches Handles-clause handlers from the old object
  ''' and attaches them to the new one.
  ''' </summary>
  Public Shared WithEvents DataAssetStore As DataStoreScheduling
  Public Shared Property DataAssetStoreConnection As DataStoreConnection

  ''' <summary>
  ''' Runs once per process, before any shared member of this class is first used, so both store
  ''' objects exist before any caller reads them. If it throws, every later use of the class fails
  ''' for the rest of the process.
  ''' </summary>
  Shared Sub New()
    'Get the data store connection (non cached)
    DataAssetStoreConnection = New DataStoreConnection
    ' This assignment goes through the WithEvents field, so any Handles-clause handlers are
    ' attached to this instance from the start.
    DataAssetStore = New DataStoreScheduling
  End Sub


#Region " Properties Data "

#Region "Async Methods"

  ''' <summary>
  ''' The single Object parameter matches the WaitCallback delegate shape, so this overload can be
  ''' queued as a thread-pool work item.
  ''' </summary>
  Private Shared Sub GetStoreDatabaseName(ByVal s As Object)
    Try
      mStoreDatabaseName = DataAssetStoreConnection.DatabaseName
    Finally
      DirectCast(s, Threading.EventWaitHandle).Set()
    End Try
  End Sub

  Private Shared Sub GetStoreDataServerName(ByVal s As Object)
    Try
      mStoreDataServerName = DataAssetStoreConnection.DataServerName
    Finally
      DirectCast(s, Threading.EventWaitHandle).Set()
    End Try
  End Sub

  ''' <summary>
  ''' The names that the thread-pool calls above read, handed back by the public functions.
  ''' </summary>
  Private Shared mStoreDatabaseName As String
  Private Shared mStoreDataServerName As String


  ''' <summary>
  ''' Overloads the public parameterless function of the same name, distinguished only by its
  ''' parameter list.
  ''' </summary>
  Private Shared Sub GetStoreDatabaseName(ByVal s As Object, ByVal i As Integer, ByVal ti As Integer)

  End Sub


  Private Shared Sub CheckDataStore(ByVal s As Object)

  End Sub

#End Region


  ''' <summary>
  ''' Returns the app store database name. Performs ASYNC CALLS
  ''' </summary>
  ''' <returns>Returns the database name</returns>
  ''' <remarks></remarks>
  Public Shared Function GetStoreDatabaseName() As String
    Using done As New Threading.ManualResetEvent(False)
      Threading.ThreadPool.QueueUserWorkItem(New Threading.WaitCallback(AddressOf GetStoreDatabaseName), done)
      done.WaitOne()
    End Using
    Return mStoreDatabaseName
  End Function

  ''' <summary>
  ''' Returns the app store server name. Performs ASYNC CALLS.
  ''' </summary>
  ''' <returns>Returns the data server name</returns>
  ''' <remarks></remarks>
  Public Shared Function GetStoreDataServerName() As String
    Using done As New Threading.ManualResetEvent(False)
      Threading.ThreadPool.QueueUserWorkItem(New Threading.WaitCallback(AddressOf GetStoreDataServerName), done)
      done.WaitOne()
    End Using
    Return mStoreDataServerName
  End Function
#End Region


#Region " Data Helpers "
  ''' <summary>
  ''' Checks if the das used by the app is valid and if not, creates it.    
  ''' </summary>
  ''' <returns>
  ''' Returns true if the das was created or already useds.
  ''' Returns false if the das was created but cannot be used.
  ''' Might perform long processing operation
  ''' </returns>
  ''' <remarks></remarks>
  Public Shared Function IsValidDataStore() As Boolean
    ' Every call returns True.
    Return True
  End Function
#End Region

End Class
