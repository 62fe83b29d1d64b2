Namespace DataEngine.Core

    ''' <summary>
    ''' What the data engine knows of its data source types: which are databases, data files or web
    ''' services, and whether a connection is complete.
    ''' </summary>
    Public Module Engine

        ''' <summary>
        ''' Whether a data source type is given (not None).
        ''' </summary>
        Public Function DbConnHasType(ByVal type As DataSourceTypes) As Boolean
            Return type <> DataSourceTypes.None
        End Function

        ''' <summary>
        ''' Whether the type reads a data file (XML, CSV, Excel, JSon or a directory listing).
        ''' </summary>
        Public Function DbSourceIsDataFile(ByVal type As DataSourceTypes) As Boolean
            Select Case type
                Case DataSourceTypes.XML, DataSourceTypes.CSV, DataSourceTypes.XLS, DataSourceTypes.XLSX, DataSourceTypes.JSon, DataSourceTypes.Dir_To_XML
                    Return True
            End Select
            Return False
        End Function

        ''' <summary>
        ''' Whether the type reads a web service or web pages.
        ''' </summary>
        Public Function DbSourceIsWebService(ByVal type As DataSourceTypes) As Boolean
            Select Case type
                Case DataSourceTypes.Web_Service_XML, DataSourceTypes.Web_Service_JSon, DataSourceTypes.Web_Scraper_Single, DataSourceTypes.Web_Scraper_Multi
                    Return True
            End Select
            Return False
        End Function

        ''' <summary>
        ''' Whether the type connects to a database.
        ''' </summary>
        Public Function DbSourceIsDatabase(ByVal type As DataSourceTypes) As Boolean
            Select Case type
                Case DataSourceTypes.Microsoft_SQL_Server, DataSourceTypes.Microsoft_Access, DataSourceTypes.OleDB, DataSourceTypes.ODBC,
                     DataSourceTypes.MySQL, DataSourceTypes.Oracle, DataSourceTypes.Postgre, DataSourceTypes.Firebird, DataSourceTypes.SQLite
                    Return True
            End Select
            Return False
        End Function

        ''' <summary>
        ''' Whether a connection is complete: it has a type and a connection string.
        ''' </summary>
        Public Function DbConnValid(ByVal type As DataSourceTypes, ByVal connectionString As String) As Boolean
            Return DbConnHasType(type) AndAlso Not String.IsNullOrWhiteSpace(connectionString)
        End Function

    End Module

End Namespace
