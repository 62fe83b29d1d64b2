' Holds one date item of a report and renders it as text. The property grid shows its settings
' under the Report Date category, and the value can be described three ways: as a Date literal, as
' a query literal, or as the name of a shared query. ValueQuery, ValueName and ValueType are only
' stored here. ToValue reads just Value and Format, picking the .NET standard date pattern that
' matches Format.
Imports System.Drawing.Design
Imports saxon.api
Imports System.ComponentModel
Imports Microsoft.VisualBasic.DateAndTime
Imports IronPython.Runtime
Imports System.Web
Imports Newtonsoft.Json

Namespace DataReportEngine
''' <summary>
''' Serializable, and edited in the property grid through ReportBaseEditor.
''' </summary>
<Serializable()> _
<Editor(GetType(ReportBaseEditor), GetType(UITypeEditor))> _
Public Class ReportDate
    Inherits ReportItemRuleBase

    Private _Name As String
    Private _ValueQuery As String
    Private _ValueName As String
    Private _ValueType As ValueTypes
    Private _Value As Date
    Private _Format As Microsoft.VisualBasic.DateFormat

    <DisplayName("Name")> _
    <Description("The Name of the Report Item.")> _
    <Category("Report Item")> _
    Public Overridable Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    <DisplayName("Query Literal")> _
        <Description("The Query Literal of the Report Date as either XQuery or Python.")> _
        <Editor(GetType(ReportItemQueryEditor), GetType(UITypeEditor))> _
        <Category("Report Date")> _
        Public Property ValueQuery() As String
        Get
            Return _ValueQuery
        End Get
        Set(ByVal value As String)
            _ValueQuery = value
        End Set
    End Property

    ''' <summary>
    ''' The grid lists and converts this value through ReportDataQueriesList.
    ''' </summary>
    <DisplayName("Query Name")> _
        <Description("The Name of the Shared Query for the Report Date.")> _
        <Category("Report Date")> _
        <TypeConverter(GetType(ReportDataQueriesList))> _
        Public Property ValueName() As String
        Get
            Return _ValueName
        End Get
        Set(ByVal value As String)
            _ValueName = value
        End Set
    End Property

    <Category("Report Date")> _
        <Description("The Report Date Value Type.")> _
        <DisplayName("Value Type")> _
        Public Property ValueType() As ValueTypes
        Get
            Return _ValueType
        End Get
        Set(ByVal value As ValueTypes)
            _ValueType = value
        End Set
    End Property

    <DisplayName("Value Literal")> _
        <Category("Report Date")> _
        <Description("The Report Date Value Literal.")> _
        Public Property Value() As Date
        Get
            Return _Value
        End Get
        Set(ByVal value As Date)
            _Value = value
        End Set
    End Property

    <DisplayName("Format")> _
    <Description("The Report Date Format.")> _
    <Category("Report Date")> _
    Public Property Format() As Microsoft.VisualBasic.DateFormat
        Get
            Return _Format
        End Get
        Set(ByVal value As Microsoft.VisualBasic.DateFormat)
            _Format = value
        End Set
    End Property

    Public Function ToValue() As String
        ' Starts from the Visual Basic implicit Date-to-String conversion, which is kept only when
        ' Format matches none of the five cases below.
        Dim v As String = _Value
        ' Each DateFormat member maps to a standard pattern read from the current culture. For
        ' example, ShortDate gives "d", the culture's short date pattern, with no time part.
        Select Case Format

            Case = DateFormat.GeneralDate
                v = _Value.ToString("G")
            Case = DateFormat.LongDate
                v = _Value.ToString("D")
            Case = DateFormat.LongTime
                v = _Value.ToString("T")
            Case = DateFormat.ShortDate
                v = _Value.ToString("d")
            Case = DateFormat.ShortTime
                v = _Value.ToString("t")

        End Select
        Return v
    End Function

    ''' <summary>
    ''' Ignores Format, so the text here can differ from ToValue for the same date.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Value.ToString("")
    End Function

End Class
End Namespace
