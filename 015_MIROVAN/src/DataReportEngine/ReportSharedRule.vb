' Defines a serializable shared conditional rule, derived from ReportSharedItem, whose Rule text
' and RuleType are edited in the Report Condition category. Both getters return Nothing and both
' setters discard input. RuleToBoolean returns True, so every rule counts as satisfied regardless
' of its text.
#Region " Imports "

Imports System
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.ComponentModel.Design
Imports MIROVAN.Common

#End Region

Namespace DataReportEngine

#Region " Report Shared Rule Item "

    <Serializable()> _
    Public Class ReportSharedRule

        Inherits ReportSharedItem

#Region " Constructors "

#End Region

#Region " Class Members "

        ''' <summary>
        ''' These fields are declared but never read or assigned.
        ''' </summary>
        Private m_rule As String
        Private m_type As ReportCondition.RuleTypes

#End Region

#Region " Class Properties "

#Region " Report Rule Item Properties "

        ''' <summary>
        ''' ReportItemRuleEditor edits the rule text in the grid, but the setter drops the result
        ''' and the getter returns Nothing.
        ''' </summary>
        <Description("The Conditional Rule of the Report Item as either XQuery or Python.")> _
        <Editor(GetType(ReportItemRuleEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        <Category("Report Condition")> _
        <DisplayName("Rule")> _
        Public Shadows Property Rule() As String

            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        <Description("The Type of the Report Rule as either XQuery or Python.")> _
        <DisplayName("Rule Type")> _
        <Category("Report Condition")> _
        Public Shadows Property RuleType() As ReportCondition.RuleTypes

            Get
                ' Nothing becomes the zero value of ReportCondition.RuleTypes, whatever was
                ' assigned.
                Return Nothing
            End Get
            Set(ByVal value As ReportCondition.RuleTypes)

            End Set
        End Property


        ''' <summary>
        ''' Returns True without reading Rule or RuleType, so an empty rule passes too.
        ''' </summary>
        Public Overloads Function RuleToBoolean() As Boolean

            Return True
        End Function

#End Region


#End Region

    End Class

#End Region

End Namespace
