' Declares a collection type whose items are DataSourceConnection objects; its constructor adds
' nothing.
Namespace DataEngine.Core

Public Class DataSourceConnections
    Inherits EngineDataCollectionBase(Of DataSourceConnection)

    Public Sub New()
        '
    End Sub

End Class

End Namespace
