Imports DataSourceTypes = MIROVAN.DataEngine.Core.DataSourceTypes

''' <summary>
''' Opens the connections of the data sources (one manager for the program): a database's
''' connection is opened on its server, a file's or folder's must exist.
''' </summary>
Public NotInheritable Class ConnectionManager

    Private Shared ReadOnly m_Instance As New ConnectionManager
    Private ReadOnly m_Connections As New Dictionary(Of String, DataSourceConnection)

    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As ConnectionManager
        Return m_Instance
    End Function

    ''' <summary>
    ''' The data source whose connection (its connection string) the manager opens.
    ''' </summary>
    Friend Sub AddConnection(ByVal Item As DataSourceConnection)
        SyncLock m_Connections
            m_Connections(If(Item.ConnectionString, "")) = Item
        End SyncLock
    End Sub

    ''' <summary>
    ''' Opens the connection of a data source; throws with the reason when it cannot be opened.
    ''' </summary>
    Public Function OpenConnection(ByVal Connection As String) As OpenedConnection
        Dim item As DataSourceConnection = Nothing
        SyncLock m_Connections
            If Not m_Connections.TryGetValue(If(Connection, ""), item) Then Throw New ArgumentException("The connection is no data source's connection.")
        End SyncLock
        If String.IsNullOrEmpty(Connection) Then Throw New ArgumentException("The data source has no connection string.")
        Dim source As New DataEngine.Core.DataSource(item.DataSourceType, Connection)
        If source.IsDataBase Then
            Dim dal As New DataEngine.Core.DataAccessLayer(item.DataSourceType, Connection)
            Try
                dal.Open()
            Finally
                dal.Close()
            End Try
        ElseIf item.DataSourceType = DataSourceTypes.Dir_To_XML Then
            If Not IO.Directory.Exists(Connection) Then Throw New IO.DirectoryNotFoundException("The folder " & Connection & " does not exist.")
        ElseIf source.IsDataFile AndAlso Not IO.File.Exists(Connection) Then
            Throw New IO.FileNotFoundException("The file " & Connection & " does not exist.", Connection)
        End If
        Return New OpenedConnection(True)
    End Function

    ''' <summary>
    ''' A connection the manager opened.
    ''' </summary>
    Public NotInheritable Class OpenedConnection

        Friend Sub New(ByVal connected As Boolean)
            Connect = connected
        End Sub

        ''' <summary>
        ''' Whether the connection was made.
        ''' </summary>
        Public ReadOnly Property Connect As Boolean

    End Class

End Class
