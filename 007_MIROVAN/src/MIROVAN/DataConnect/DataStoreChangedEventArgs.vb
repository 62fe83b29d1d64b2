Namespace MIROVAN.DataConnect.Configuration
''' <summary>
''' What Settings.DataStoreChanged hands its handlers when the data store has changed.
''' </summary>
Public Class DataStoreChangedEventArgs
  Inherits EventArgs
End Class
End Namespace
