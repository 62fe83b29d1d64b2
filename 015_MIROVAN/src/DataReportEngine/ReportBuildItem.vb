' Holds one build log entry: a name, status, detail text, GUID and time stamp, shown in a property
' grid under "Log". Status, GUID and TimeStamp are read-only only in the grid. Their public
' setters let ReportBuildLog.Write fill them through an object initializer.
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports MIROVAN.DrawingLibrary
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports Newtonsoft.Json
Imports HtmlAgilityPack
Imports Abot
Imports System.Drawing.Design

Namespace DataReportEngine

    <Serializable()> _
    Public Class ReportBuildItem : Inherits EngineClassBase

#Region "Member Variables"

        Private _Status As BuildStatuses
        Private _Details As String
        Private _GUID As String
        Private _Name As String
        Private _TimeStamp As Date

#End Region

#Region "Constructors"

        Public Sub New()
            MyBase.New
        End Sub

#End Region

#Region "Properties"

        <Category("Log"), _
         [ReadOnly](True), _
         DisplayName("Status"), _
         Description("The Log Status.")> _
        Public Property Status As BuildStatuses
            Get
                Return _Status
            End Get
            Set(ByVal value As BuildStatuses)
                _Status = value
            End Set
        End Property

        <Category("Log"), _
         DisplayName("Name"), _
         Description("The Log Name.")> _
        Public Property Name As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
            End Set
        End Property

        ''' <summary>
        ''' Write does not set this, so entries created there keep GUID as Nothing.
        ''' </summary>
        <Category("Log"), _
         [ReadOnly](True), _
         DisplayName("GUID"), _
         Description("The Log GUID.")> _
        Public Property GUID As String
            Get
                Return _GUID
            End Get
            Set(ByVal value As String)
                _GUID = value
            End Set
        End Property

        ''' <summary>
        ''' Uses a multi-line editor because Write may join the text and the extra details with a
        ''' line break.
        ''' </summary>
        <Category("Log"), _
         Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor)), _
         Description("The Log Details."), _
         DisplayName("Details")> _
        Public Property Details As String
            Get
                Return _Details
            End Get
            Set(ByVal value As String)
                _Details = value
            End Set
        End Property

        ''' <summary>
        ''' Write fills this from Date.Now, so it holds local time.
        ''' </summary>
        <Category("Log"), _
         [ReadOnly](True), _
         Description("The Log Date and Time Stamp."), _
         DisplayName("Time Stamp")> _
        Public Property TimeStamp As Date
            Get
                Return _TimeStamp
            End Get
            Set(ByVal value As Date)
                _TimeStamp = value
            End Set
        End Property

#End Region

#Region "Enums"

        ''' <summary>
        ''' Success is the zero value, so a new item defaults to it. ReportBuildLog.GetErrorCount
        ''' and HasErrors count only Error entries, not Warning ones.
        ''' </summary>
        Public Enum BuildStatuses
            Success
            [Error]
            Warning
        End Enum

#End Region
    End Class

End Namespace
