Namespace DataEngine.Core

    ''' <summary>
    ''' The data sources that the data source factory (DataSourceFactory) holds; all of its
    ''' behaviour comes from EngineCollectionBase(Of DataSource).
    ''' </summary>
    <Serializable()>
    Public Class DataSources
        Inherits EngineCollectionBase(Of DataSource)

    End Class

End Namespace
