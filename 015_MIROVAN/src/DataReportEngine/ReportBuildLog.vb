' Collects the messages of a report build as a dictionary of entries, counts the entries with
' Error status and renders itself as text, one line per entry.
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports MIROVAN.DrawingLibrary
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports Newtonsoft.Json
Imports HtmlAgilityPack
Imports Abot
Imports ICSharpCode.TextEditor.Document

Namespace DataReportEngine
    Public Class ReportBuildLog : Inherits Dictionary(Of String, ReportBuildItem)

#Region "Methods"

        Public ReadOnly Property HasErrors As Boolean
            Get
                Return GetErrorCount() > 0
            End Get
        End Property

        Public Sub Write(ByVal Name As String, ByVal Status As ReportBuildItem.BuildStatuses, _
                         ByVal Text As String, Optional ByVal Details As String = "")
            ' The key starts with a running number, so repeated names never collide; for example,
            ' the third entry named "Table" gets the key "00003 Table". When Details is empty,
            ' only Text is stored.
            Me.Add((Me.Count + 1).ToString("00000") & " " & Name, New ReportBuildItem With {.Name = Name, .Status = Status,
                   .Details = Text & If(String.IsNullOrEmpty(Details), "", Environment.NewLine & Details), .TimeStamp = Date.Now})
        End Sub

        Public Overrides Function ToString() As String
            ' Format "s" gives the sortable date-time pattern, so each line reads time, status,
            ' name, then details.
            Return String.Join(Environment.NewLine, Me.Values.Select(Function(i) i.TimeStamp.ToString("s") & " " & i.Status.ToString() & " " & i.Name & ": " & i.Details))
        End Function

        Public Function GetErrorCount() As Long
            Return Me.Values.LongCount(Function(i) i.Status = ReportBuildItem.BuildStatuses.Error)
        End Function

#End Region

    End Class


End Namespace
