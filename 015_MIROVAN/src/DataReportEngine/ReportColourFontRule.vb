' Conditional styling entry that adds rule text, the name of a shared rule and a rule type to the
' colour and font settings inherited from ReportColourFont. The class attributes pick the editor
' and converter the property grid uses for it. Both constructors only forward to the base class,
' and the second passes on the starting colour.
Imports System
Imports System.ComponentModel

Namespace DataReportEngine

<Serializable(), _
    System.ComponentModel.Editor(GetType(ReportFontEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    TypeConverter(GetType(ReportFontPropertiesConverter))> _
Public Class ReportColourFontRule
    Inherits ReportColourFont

#Region " Constructors "

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal color As System.Drawing.Color)
        MyBase.New(color)
    End Sub

#End Region

#Region " Properties "

    <DisplayName("Enabled"), _
        Description("Enables or Disables the Report Item."), _
        Category("Report Item")> _
    Public Overloads Property Enabled() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Rule holds inline rule text, edited with ReportItemRuleEditor. RuleName instead names a
    ''' shared rule, with its values supplied through the ReportDataRulesList converter. RuleType
    ''' uses the same enumeration as ReportCondition.
    ''' </summary>
    <System.ComponentModel.Editor(GetType(ReportItemRuleEditor), GetType(System.Drawing.Design.UITypeEditor)), _
        DisplayName("Rule"), _
        Category("Report Condition"), _
        Description("The Conditional XQuery or Python Rule for the Report Styling.")> _
    Public Property Rule() As String

    <Description("The Name of the Shared Conditional Rule of the Report Styling."), _
      DisplayName("Rule Name"), _
      Category("Report Condition"), _
      TypeConverter(GetType(ReportDataRulesList))> _
    Public Property RuleName() As String

    <Category("Report Condition"), _
        Description("The Type of the Report Rule as either XQuery or Python."), _
        DisplayName("Rule Type")> _
    Public Property RuleType() As ReportCondition.RuleTypes

#End Region

#Region " Procedures "

    Public Function RuleToBoolean() As Boolean

        Return True

    End Function

#End Region

End Class

End Namespace
