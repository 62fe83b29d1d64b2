''' <summary>
''' The store's items in the form that code outside the store hands on: a data source as its
''' connection, known to the connection manager.
''' </summary>
Public NotInheritable Class ClassToStructure

    Private Sub New()
    End Sub

    ''' <summary>
    ''' A copy of the data source (its name, type and connection string), so that a test of its
    ''' connection leaves the item as it is; the connection manager knows its connection from then on.
    ''' </summary>
    Public Shared Function DataSource(ByVal Item As DataSourceConnection) As DataSourceConnection
        Dim copy As New DataSourceConnection(Item.DataSourceType, Item.ConnectionString)
        copy.DataSourceName = Item.DataSourceName
        ConnectionManager.GetInstance().AddConnection(copy)
        Return copy
    End Function

End Class
