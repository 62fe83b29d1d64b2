' Adds a left-or-right placement beside paragraph text to the calendar behaviour of
' ReportCalendaring. ReportParagraphCalendars holds these items under its own XML names.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports MIROVAN.ExprEvalEngine

Namespace DataReportEngine
<Serializable()> _
Public Class ReportParagraphCalendar
    Inherits ReportCalendaring

#Region "Class Property Declarations"
    ''' <summary>
    ''' An unassigned value is the OutputPositions member with value 0.
    ''' </summary>
    Private mvarPosition As OutputPositions
#End Region

    <Category("Report Output"), Description("The Report Paragraph Calendar Position as Left or Right of the Text."), DisplayName("Calendar Position")> _
    Public Property Position() As OutputPositions
        Get
            Return Me.mvarPosition
        End Get
        Set(ByVal value As OutputPositions)
            Me.mvarPosition = value
        End Set
    End Property
End Class
''' <summary>
''' Collection handling is inherited. Only the XML type and root names are set here.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="ReportParagraphCalendars")> _
<XmlRoot("ReportParagraphCalendars")> _
Public Class ReportParagraphCalendars
    Inherits EngineCollectionBase(Of ReportParagraphCalendar)

End Class
End Namespace
