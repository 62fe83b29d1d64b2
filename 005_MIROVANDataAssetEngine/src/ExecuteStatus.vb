#Region " Imports "

Imports System

#End Region

''' <summary>
''' The Data Asset Engine Execute Status
''' </summary>
<Serializable()>
Public Class ExecuteStatus

#Region " Public Properties "

    ''' <summary>
    ''' Returns or sets the Process GUID for the Execute Status of the Data Asset Engine.
    ''' </summary>
    Public Property GUID() As String

    ''' <summary>
    ''' Returns or sets the Execute Status Code for the Data Asset Engine.
    ''' </summary>
    Public Property Code() As StatusCodes

    ''' <summary>
    ''' Returns or sets the Execute Status for the Data Asset Engine.
    ''' </summary>
    Public Property Status() As String

    ''' <summary>
    ''' Returns or sets the Execute Status Details for the Data Asset Engine.
    ''' </summary>
    Public Property Details() As String

    ''' <summary>
    ''' Returns or sets the Execute Status Progress Step Count for the Data Asset Engine.
    ''' </summary>
    Public Property Progress() As Integer

    ''' <summary>
    ''' Returns or sets the Execute Status Timestamp for the Data Asset Engine.
    ''' </summary>
    Public Property Timestamp() As DateTime
#End Region

#Region " Constructors "

    ''' <summary>
    ''' Leaves every property at its default: GUID, Status and Details Nothing, Code OK (0),
    ''' Progress 0, Timestamp DateTime.MinValue.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Sets only the GUID. Code still starts at OK because that member is zero.
    ''' </summary>
    Public Sub New(ByVal GUID As String)
        MyBase.New()

        ' _GUID is the backing field Visual Basic generates for the GUID auto-property.
        _GUID = GUID
    End Sub

#End Region

#Region " StatusCodes "

    ''' <summary>
    ''' The Data Asset Engine Execute Status Codes.
    ''' </summary>
    Public Enum StatusCodes
        ''' <summary>
        ''' The Data Asset Engine is waiting for a Status Update.
        ''' </summary>
        OK = 0
        ''' <summary>
        ''' The Data Asset Engine is outputting Information.
        ''' </summary>
        Information = 1
        ''' <summary>
        ''' The Data Asset Engine is outputting a Warning.
        ''' </summary>
        Warning = 2
        ''' <summary>
        ''' The Data Asset Engine has encountered an Error.
        ''' </summary>
        [Error] = 3
        ''' <summary>
        ''' The Data Asset Engine has been Canceled.
        ''' </summary>
        Cancel = 4
    End Enum

#End Region

End Class
