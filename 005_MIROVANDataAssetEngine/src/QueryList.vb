#Region "Imports namespaces"

Imports System.ComponentModel
Imports MIROVAN.DataReportEngine.ReportSharedQuery

#End Region

''' <summary>
''' Holds one named query and its kind; constructors that take no type default to MIROVANData.
''' </summary>
<LicenseProvider(GetType(LicenseProviderGeneralPublicV3))>
Public Class QueryList

    ''' <summary>
    ''' The kinds of query an entry holds; MIROVANData entries are read by index.
    ''' </summary>
    Public Enum QueryTypes
        MIROVANData = 0
        SQL = 1
        XPath = 2
    End Enum

    Private FIndex As Integer
    Private FName As String
    Private FQuery As String
    Private FQueryType As QueryTypes

    Shared Sub New()
        LicenseManager.Validate(GetType(QueryList))
    End Sub

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Index is read back only through Length, and only while the type is MIROVANData.
    ''' </summary>
    Public Sub New(ByVal Name As String, ByVal Index As Integer)
        Me.Name = Name
        Me.FIndex = Index
        Me.FQueryType = QueryTypes.MIROVANData
        Return
    End Sub


    Public Sub New(ByVal Name As String, ByVal Query As String)
        Me.Name = Name
        Me.Query = Query
        Me.FQueryType = QueryTypes.MIROVANData
        Return
    End Sub


    Public Sub New(ByVal Name As String, ByVal Index As Integer, ByVal Query As String)
        Me.Name = Name
        Me.FIndex = Index
        Me.FQueryType = QueryTypes.MIROVANData
        Me.Query = Query
        Return
    End Sub

    ''' <summary>
    ''' Index stays at zero with this constructor.
    ''' </summary>
    Public Sub New(ByVal Name As String, ByVal Query As String, ByVal QueryType As QueryTypes)
        Me.Name = Name
        Me.FQuery = Query
        Me.FQueryType = QueryType
        Return
    End Sub

    ''' <summary>
    ''' Chains to the (Name, Index) constructor first, then replaces its default type with the given
    ''' one.
    ''' </summary>
    Public Sub New(ByVal Name As String, ByVal Index As Integer, ByVal Query As String, ByVal QueryType As QueryTypes)
        Me.New(Name, Index)
        Me.FQuery = Query
        Me.FQueryType = QueryType
        Return
    End Sub

    Public Property Name As String
        Get
            Return Me.FName
        End Get
        Set(value As String)
            Me.FName = value
            Return
        End Set
    End Property

    ''' <summary>
    ''' The entry's index (its sort order), as the lists that show the entries key them.
    ''' </summary>
    Public ReadOnly Property Key As Integer
        Get
            Return Me.FIndex
        End Get
    End Property

    Public Property Query As String
        Get
            Return Me.FQuery
        End Get
        Set(value As String)
            Me.FQuery = value
            Return
        End Set
    End Property

    Public Property QueryType As QueryTypes
        Get
            Return Me.FQueryType
        End Get
        Set(value As QueryTypes)
            Me.FQueryType = value
            Return
        End Set
    End Property

    ''' <summary>
    ''' For MIROVANData this is the stored index; for SQL the character count of the query, e.g.
    ''' "SELECT 1" gives 8; for other types zero. A SQL entry with no query text throws here.
    ''' </summary>
    Public ReadOnly Property Length As Integer
        Get
            Select Case Me.FQueryType
                Case QueryTypes.MIROVANData
                    Return FIndex
                Case QueryTypes.SQL
                    Return Query.Length
                Case Else
                    Return 0
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Query kinds show the query in brackets, e.g. "Totals [sum]"; any other type shows the name
    ''' alone.
    ''' </summary>
    Public Overrides Function ToString() As String
        Select Case Me.QueryType
            Case QueryTypes.MIROVANData
                Return Name & " [" & Query & "]"
            Case QueryTypes.XPath, QueryTypes.SQL
                Return Name & " [" & Query & "]"
            Case Else
                Return Name
        End Select
    End Function
End Class
