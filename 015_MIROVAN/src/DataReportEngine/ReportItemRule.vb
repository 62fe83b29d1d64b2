' Declares ReportItem, the base that gives report items a conditional rule. The rule has a shared
' rule name, the rule text and a rule type, all edited in the property grid, and the file adds an
' editor class for the rule text. RuleToBoolean decides whether an item's condition holds by
' handing the rule text and type to the owning Report. XML serialization names the type and root
' ReportItem.
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design

Namespace DataReportEngine
    <XmlType(TypeName:="ReportItem"), XmlRoot("ReportItem"), Serializable()> _
    Public Class ReportItem
        Inherits ReportBaseItem

        Private _ruleName As String
        Private _rule As String
        Private _ruleType As ReportCondition.RuleTypes

        ''' <summary>
        ''' The default name of a new gauge (ReportGauging).
        ''' </summary>
        Public Const Gauging As String = "Gauging"

        ''' <summary>
        ''' The scope name of a report-wide item (ReportGlobal's Report scope).
        ''' </summary>
        Public Const ReportName As String = "Report"


        ''' <summary>
        ''' ReportDataRulesList, the type converter, governs how this string is offered in the grid;
        ''' RuleToBoolean below does not read RuleName.
        ''' </summary>
        <Category("Report Condition"), DisplayName("Rule Name")> _
        <Description("The Name of the Shared Conditional Rule of the Report Item.")> _
        <TypeConverter(GetType(ReportDataRulesList))> _
        Property RuleName As String
            Get
                Return _ruleName
            End Get
            Set(ByVal value As String)
                _ruleName = value
            End Set
        End Property

        <Category("Report Condition"), DisplayName("Rule")> _
        <Description("The Conditional Rule of the Report Item as either XQuery or Python.")> _
        <Editor(GetType(ReportItemRuleEditor), GetType(UITypeEditor))> _
        Public Property Rule As String
            Get
                Return _rule
            End Get
            Set(ByVal value As String)
                _rule = value
            End Set
        End Property

        ''' <summary>
        ''' Stored as given and passed unchanged to Report.RuleToBoolean together with the rule
        ''' text.
        ''' </summary>
        <Category("Report Condition"), DisplayName("Rule Type")> _
               <Description("The Type of the Report Rule as either XQuery or Python.")> _
               Public Property RuleType As ReportCondition.RuleTypes
            Get
                Return _ruleType
            End Get
            Set(ByVal value As ReportCondition.RuleTypes)
                _ruleType = value
            End Set
        End Property

        ''' <summary>
        ''' Overridable, so derived items can evaluate their condition another way.
        ''' </summary>
        Public Overridable Overloads Function RuleToBoolean() As Boolean
            ' An item with no rule text, or with no Report yet, counts as passing. For example, a
            ' Rule of Nothing or "" gives True without any evaluation.
            If String.IsNullOrEmpty(_rule) OrElse Me.Report Is Nothing Then Return True
            ' The empty second argument is passed as is; the result comes entirely from the
            ' Report's evaluation of this rule text and type.
            Return Me.Report.RuleToBoolean(_rule, "", _ruleType)
        End Function

    End Class

    ''' <summary>
    ''' Rule-text editor type; GetEditStyle yields the enum's zero value, and EditValue returns
    ''' Nothing for any input.
    ''' </summary>
    Public Class ReportItemRuleEditor
        Inherits UITypeEditor

        Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

            Return Nothing

        End Function

        Public Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object

            Return Nothing

        End Function

    End Class
End Namespace
