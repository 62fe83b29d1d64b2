' Holds one named query entry: a display name, a position index, the query text and its query
' type. The constructors fill different subsets of these fields. Length gives a size figure from
' the name and the query, and ToString returns the name so that lists show entries by name.
Imports System
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Xml.Serialization

Imports MIROVAN.DataReportEngine
Imports MIROVAN.UtilityLibrary

Namespace DataAssetEngine

    Public Class QueryList
        '*******************************************************************************
        'Member Declarations
        '*******************************************************************************
        Private m_Index As Integer
        Private m_Name As String
        Private m_Query As String
        Private m_QueryType As ReportSharedQuery.QueryTypes

        '*******************************************************************************
        'Constructors
        '*******************************************************************************
        Public Sub New()
        End Sub

        ''' <summary>
        ''' With two arguments, the type of the second argument picks the overload: an Integer sets
        ''' the index, and a String sets the query.
        ''' </summary>
        Public Sub New(ByVal e As String, ByVal p As Integer)
            Me.Name = (e)
            m_Index = (p)
        End Sub

        Public Sub New(ByVal e As String, ByVal p As String)
            Me.Name = (e)
            Me.Query = (p)
        End Sub

        Public Sub New(ByVal e As String, ByVal p As Integer, ByVal s As String)
            Me.Name = (e)
            m_Index = (p)
            Me.Query = (s)
        End Sub

        Public Sub New(ByVal e As String, ByVal p As String, ByVal s As ReportSharedQuery.QueryTypes)
            Me.Name = (e)
            Me.Query = (p)
            Me.QueryType = (s)
        End Sub

        Public Sub New(ByVal e As String, ByVal p As Integer, ByVal s As String, ByVal x As ReportSharedQuery.QueryTypes)
            Me.Name = (e)
            m_Index = (p)
            Me.Query = (s)
            Me.QueryType = (x)
        End Sub

        '*******************************************************************************
        'Properties
        '*******************************************************************************
        Public Property Name() As String
            Get
                Return (m_Name)
            End Get
            Set(ByVal Value As String)
                m_Name = (Value)
            End Set
        End Property

        Public Property Query() As String
            Get
                Return (m_Query)
            End Get
            Set(ByVal Value As String)
                m_Query = (Value)
            End Set
        End Property

        Public Property QueryType() As ReportSharedQuery.QueryTypes
            Get
                Return (m_QueryType)
            End Get
            Set(ByVal Value As ReportSharedQuery.QueryTypes)
                m_QueryType = (Value)
            End Set
        End Property

        Public ReadOnly Property Length() As Integer
            Get
                Dim totalLength As Integer

                ' Name and Query must both be set, since reading Length on a Nothing value throws;
                ' entries made with the name-and-index constructor have no query. Example: the
                ' name "Sales" (5 characters) and a 40-character query give 5 + 40 + 200 = 245.
                totalLength = (Me.Name.Length + Me.Query.Length + 200)
                Return (totalLength)
            End Get
        End Property

        '*******************************************************************************
        'Public Methods
        '*******************************************************************************
        Public Overrides Function ToString() As String
            ' List boxes and combo boxes call ToString to display their items, so entries appear
            ' by Name.
            Return (Me.Name)
        End Function
    End Class

End Namespace
