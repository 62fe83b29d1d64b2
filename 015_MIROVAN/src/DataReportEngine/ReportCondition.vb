' Named condition stored as XML under the ReportCondition element and built on ReportSharedQuery.
' Its inherited Content is relabelled in the property grid as the rule text, and RuleType records
' which language that text is written in.
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Imports System.Drawing.Design

Namespace DataReportEngine

<Serializable(), _
     XmlRoot("ReportCondition"), _
     XmlType("ReportCondition")> _
Public Class ReportCondition
    Inherits ReportSharedQuery

#Region " Enumerations "

    ''' <summary>
    ''' Explicit values fix the integer stored for each kind. None is 3, not 0, so a new RuleType
    ''' property, which starts at 0, reads as XQuery.
    ''' </summary>
    Public Enum RuleTypes
        XQuery = 0
        Python = 1
        Expression = 2
        None = 3
    End Enum

#End Region

#Region " Constructors "

    Public Sub New()
        MyBase.New()
    End Sub

#End Region

#Region " Properties "

    <DisplayName("Type"), _
        Description("The Type of the Report Rule as either XQuery or Python."), _
        Category("Report Condition")> _
    Public Overloads Property RuleType() As ReportCondition.RuleTypes

    <DisplayName("Rule"), _
        Browsable(True), _
        Description("The Conditional Rule of the Report Item as either XQuery or Python."), _
        Category("Report Condition"), _
        System.ComponentModel.Editor(GetType(ReportItemRuleEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Overrides Property Content() As String

#End Region

End Class

End Namespace
