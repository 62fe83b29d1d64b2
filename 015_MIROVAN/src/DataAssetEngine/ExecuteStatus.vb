Imports System
Imports System.Xml.Serialization

Imports MIROVAN.UtilityLibrary

Namespace DataAssetEngine

    ''' <summary>
    ''' Status record for one execution, keyed by its GUID string.
    ''' </summary>
    <Serializable()> Public Class ExecuteStatus

        ''' <summary>
        ''' OK is 0, so a new instance reports OK until Code is set. The later members take 1 to 4
        ''' by position, so inserting a member shifts the values of those after it.
        ''' </summary>
        Public Enum StatusCodes
            OK = 0
            Information
            Warning
            [Error]
            Cancel
        End Enum

        '*******************************************************************************
        'Member Declarations
        '*******************************************************************************
        Private m_GUID As String
        Private m_Code As StatusCodes
        Private m_Status As String
        Private m_Details As String
        ''' <summary>
        ''' No range is enforced on Progress.
        ''' </summary>
        Private m_Progress As Integer
        ''' <summary>
        ''' No constructor sets Timestamp, so it stays DateTime.MinValue until assigned.
        ''' </summary>
        Private m_Timestamp As DateTime

        '*******************************************************************************
        'Properties
        '*******************************************************************************
        Public Property GUID() As String
            Get
                Return (m_GUID)
            End Get
            Set(ByVal Value As String)
                m_GUID = (Value)
            End Set
        End Property

        Public Property Code As StatusCodes
            Get
                Return (m_Code)
            End Get
            Set(ByVal Value As StatusCodes)
                m_Code = (Value)
            End Set
        End Property

        Public Property Status() As String
            Get
                Return (m_Status)
            End Get
            Set(ByVal Value As String)
                m_Status = (Value)
            End Set
        End Property

        Public Property Details() As String
            Get
                Return (m_Details)
            End Get
            Set(ByVal Value As String)
                m_Details = (Value)
            End Set
        End Property

        Public Property Progress() As Integer
            Get
                Return (m_Progress)
            End Get
            Set(ByVal Value As Integer)
                m_Progress = (Value)
            End Set
        End Property

        Public Property Timestamp() As DateTime
            Get
                Return (m_Timestamp)
            End Get
            Set(ByVal Value As DateTime)
                m_Timestamp = (Value)
            End Set
        End Property

        '*******************************************************************************
        'Constructor
        '*******************************************************************************
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Only the GUID is set. Code stays OK, and the text fields stay Nothing.
        ''' </summary>
        Public Sub New(ByVal e As String)
            Me.GUID = (e)
        End Sub
    End Class

End Namespace
