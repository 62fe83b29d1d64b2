Namespace DataAssetEngine

    ''' <summary>
    ''' Data Source Connections Class.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class DataSourceConnections
        Inherits DataEngine.Core.DataSourceConnections

        ''' <summary>
        ''' Loads all the Data Sources from the Data Store.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function LoadAll() As Boolean
            With Me
                .LoadbyCommandName(DataStore.DataSourceConnections.COMMAND_GET_ALL_DATA_SOURECE_CONNECTIONS, Me.Connection)
                ' The loaded rows are unchanged, so the Update below writes none of them back.
                .Update(Me.Connection)
                .AcceptChanges()
            End With
            ' This always returns True; no failure is reported through the return value.
            Return True
        End Function

        ''' <summary>
        ''' Close the Connections.  Does nothing in this implementation.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CloseConnections() As Boolean
            Return True
        End Function

    End Class

End Namespace
