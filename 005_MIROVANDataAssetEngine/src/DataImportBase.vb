''' <summary>
''' The import of a data file: the data source type it is read as and where it is.
''' </summary>
Public Class DataImportBase

    Private ReadOnly m_DataSourceType As DataEngine.Core.DataSourceTypes
    Private ReadOnly m_DataSourceURI As String

    Protected Sub New(ByVal DataSourceType As DataEngine.Core.DataSourceTypes, ByVal DataSourceURI As String)
        m_DataSourceType = DataSourceType
        m_DataSourceURI = DataSourceURI
    End Sub

    ''' <summary>
    ''' The import of the data file at the URI as the given data source type.
    ''' </summary>
    Public Shared Function NewDataImportBase(ByVal DataSourceType As DataEngine.Core.DataSourceTypes, ByVal DataSourceURI As String) As DataImportBase
        Return New DataImportBase(DataSourceType, DataSourceURI)
    End Function

    Public ReadOnly Property DataSourceType As DataEngine.Core.DataSourceTypes
        Get
            Return m_DataSourceType
        End Get
    End Property

    Public ReadOnly Property DataSourceURI As String
        Get
            Return m_DataSourceURI
        End Get
    End Property

End Class
