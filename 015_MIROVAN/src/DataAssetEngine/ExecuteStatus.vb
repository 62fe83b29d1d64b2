' Describes the state of a run: a code, a status text with details, a progress value, a timestamp
' and an identifier. A fixed set of named statuses is built once into a shared registry, each
' carrying the name of the icon shown for it. Text can be turned back into one of these through
' GetExecuteStatus or an implicit conversion from String. Equality goes by status text alone, so a
' status built from text matches the named status with the same text.
Imports System
Imports System.Xml.Serialization

Imports MIROVAN.UtilityLibrary

Namespace DataAssetEngine

    <Serializable()> Public Class ExecuteStatus

        ''' <summary>
        ''' OK is zero, so a status created without a code reports OK.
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
        Private m_Progress As Integer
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
        ''' Sets only the identifier; code, text and the rest keep their defaults.
        ''' </summary>
        Public Sub New(ByVal e As String)
            Me.GUID = (e)
        End Sub

        '*******************************************************************************
        'The named statuses of a run, found by their text
        '*******************************************************************************
        Private Shared ReadOnly m_Named As New List(Of ExecuteStatus)

        ''' <summary>
        ''' Shared fields initialise in the order written, so m_Named must stay above these; if it
        ''' were moved below them, Named would add to a list that does not yet exist. Several
        ''' statuses share an icon, such as Starting and Testing_Data_Plan both showing Executing.
        ''' </summary>
        Public Shared ReadOnly Ready As ExecuteStatus = Named("Ready", "Ready", StatusCodes.OK)
        Public Shared ReadOnly Starting As ExecuteStatus = Named("Starting", "Executing", StatusCodes.Information)
        Public Shared ReadOnly Executing As ExecuteStatus = Named("Executing", "Executing", StatusCodes.Information)
        Public Shared ReadOnly Completed As ExecuteStatus = Named("Completed", "Completed", StatusCodes.OK)
        Public Shared ReadOnly [Error] As ExecuteStatus = Named("Error", "Error", StatusCodes.Error)
        Public Shared ReadOnly Opening_Data_Plan As ExecuteStatus = Named("Opening", "Executing", StatusCodes.Information)
        Public Shared ReadOnly Saving_Data_Plan As ExecuteStatus = Named("Saving", "Executing", StatusCodes.Information)
        Public Shared ReadOnly Checking_Data_Plan As ExecuteStatus = Named("Checking", "Executing", StatusCodes.Information)
        Public Shared ReadOnly Testing_Data_Plan As ExecuteStatus = Named("Testing", "Executing", StatusCodes.Information)
        Public Shared ReadOnly Executing_Data_Plan As ExecuteStatus = Named("Executing Data Plan", "Executing", StatusCodes.Information)
        Public Shared ReadOnly Schedule_Running As ExecuteStatus = Named("Schedule Running", "Executing", StatusCodes.Information)
        Public Shared ReadOnly Finished_Execute As ExecuteStatus = Named("Finished", "Completed", StatusCodes.OK)
        Public Shared ReadOnly Finished_Execute_With_Error As ExecuteStatus = Named("Finished With Error", "Error", StatusCodes.Error)

        ''' <summary>
        ''' Registers every status it builds, so each named field can also be reached by its text;
        ''' texts must stay distinct because lookup returns the first match.
        ''' </summary>
        Private Shared Function Named(ByVal text As String, ByVal icon As String, ByVal code As StatusCodes) As ExecuteStatus
            Dim status As New ExecuteStatus() With {.Status = text, .Icon = icon, .Code = code}
            m_Named.Add(status)
            Return status
        End Function

        ''' <summary>
        ''' The name of the icon that shows the status.
        ''' </summary>
        Public Property Icon As String

        ''' <summary>
        ''' The named status with the given text (case aside), or Nothing.
        ''' </summary>
        Public Shared Function GetExecuteStatus(ByVal text As String) As ExecuteStatus
            ' List.Find returns the first registered status whose text matches; a Nothing text
            ' matches none, since every registered status has text.
            Return m_Named.Find(Function(x) String.Equals(x.Status, text, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' A status text as a status: the named status of that text, or a new one.
        ''' </summary>
        Public Shared Widening Operator CType(ByVal text As String) As ExecuteStatus
            ' A known text yields the shared registered instance itself, so a change to its
            ' Progress or Details through one caller is seen by all. Example: "completed" returns
            ' Completed; "Paused" returns a new status with code OK and no icon.
            Dim status As ExecuteStatus = GetExecuteStatus(text)
            If status Is Nothing Then status = New ExecuteStatus() With {.Status = text}
            Return status
        End Operator

        ''' <summary>
        ''' Two statuses are the same when their texts are (case aside).
        ''' </summary>
        Public Shared Operator =(ByVal a As ExecuteStatus, ByVal b As ExecuteStatus) As Boolean
            ' Two Nothing references count as equal, while Nothing against a status does not.
            If a Is b Then Return True
            If a Is Nothing OrElse b Is Nothing Then Return False
            ' Only the text counts and code, icon, GUID and progress are ignored, so a new status
            ' with the text "error" equals the shared Error status.
            Return String.Equals(a.Status, b.Status, StringComparison.OrdinalIgnoreCase)
        End Operator

        Public Shared Operator <>(ByVal a As ExecuteStatus, ByVal b As ExecuteStatus) As Boolean
            Return Not (a = b)
        End Operator
    End Class

End Namespace
