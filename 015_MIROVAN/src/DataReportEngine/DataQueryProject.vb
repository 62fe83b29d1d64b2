Imports MIROVAN.Common
Imports MIROVAN.Common.Workspaces

Namespace DataReportEngine

    ''' <summary>
    ''' Represents a data report query
    ''' </summary>
    <Serializable()> _
    Public Class DataQueryProject
        Inherits EngineClassBase

        ''' <summary>
        ''' Each member's number is set explicitly because a stored query type is just its number;
        ''' renumbering or reordering would change the meaning of saved projects.
        ''' </summary>
        Public Enum QueryTypes
            SQL = 0
            XQuery = 1
            JQuery = 2
        End Enum

        ''' <summary>
        ''' The class is serializable, so these fields form its stored shape; renaming them breaks
        ''' reading data saved earlier.
        ''' </summary>
        Private NamespaceURIValue As String
        Private NamespacePrefixValue As String
        ''' <summary>
        ''' This is a plain Integer with no range check, so any value is accepted and kept.
        ''' </summary>
        Private DataSourceTypeValue As Integer
        Private ConnectionStringValue As String
        Private QueryTypeValue As QueryTypes
        Private QueryTextValue As String

        ''' <summary>
        ''' The XML Namespace to assign to this query
        ''' </summary>
        Public Property NamespaceURI() As String
            Get
                Return NamespaceURIValue
            End Get
            Set(ByVal Value As String)
                NamespaceURIValue = Value
            End Set
        End Property
        ''' <summary>
        ''' The XML Namespace Prefix to use with this query
        ''' </summary>
        Public Property NamespacePrefix() As String
            Get
                Return NamespacePrefixValue
            End Get
            Set(ByVal Value As String)
                NamespacePrefixValue = Value
            End Set
        End Property
        ''' <summary>
        ''' The Type of Data Source that will be queried
        ''' </summary>
        Public Property DataSourceType() As Integer
            Get
                Return DataSourceTypeValue
            End Get
            Set(ByVal Value As Integer)
                DataSourceTypeValue = Value
            End Set
        End Property
        ''' <summary>
        ''' The connection string to be used to connect to the data source
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return ConnectionStringValue
            End Get
            Set(ByVal Value As String)
                ConnectionStringValue = Value
            End Set
        End Property
        ''' <summary>
        ''' The type of query: SQL, XQuery or JQuery
        ''' </summary>
        Public Property QueryType() As QueryTypes
            Get
                Return QueryTypeValue
            End Get
            Set(ByVal Value As QueryTypes)
                ' There is no check here, so an integer that matches no QueryTypes member can
                ' still be stored.
                QueryTypeValue = Value
            End Set
        End Property
        ''' <summary>
        ''' The command text that will be used against the Data Source
        ''' </summary>
        Public Property QueryText() As String
            Get
                Return QueryTextValue
            End Get
            Set(ByVal Value As String)
                QueryTextValue = Value
            End Set
        End Property

    End Class
End Namespace
