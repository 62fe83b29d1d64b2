' Defines a named rule expression that extends ReportExpressionItem with identity (Name, GUID,
' Comments), a conditional rule and its type, value rules, and links to a report global and a
' running total. Its properties carry PropertyGrid metadata that places each under a category with
' a custom editor or converter. ToOutput(xform) overrides the item's virtual method, and
' ApplyRules is open to subclasses.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DataReportEngine

    <Serializable()> _
    <XmlType(TypeName:="ReportExpressionRule")> _
    <XmlRoot("ReportExpressionRule")> _
    Public Class ReportExpressionRule
        Inherits ReportExpressionItem

        ''' <summary>
        ''' These string fields start as empty strings rather than Nothing, so code reading them
        ''' directly can call string members without a null check.
        ''' </summary>
        Private fName As String = ""
        Private fGUID As String = ""
        Private fComments As String = ""
        Private fActive As String = ""
        Private fShared As String = ""
        ''' <summary>
        ''' With no initializer, fRuleType starts at the enum's zero value, and fValueRules and
        ''' fGlobal start as Nothing.
        ''' </summary>
        Private fRuleType As ReportCondition.RuleTypes
        Private fValueRules As ReportValueRules
        Private fGlobal As ReportFieldingGlobal
        Private fRunningTotal As String = ""

#Region " Constructors "

        ''' <summary>
        ''' The parameterless constructor is the one XmlSerializer requires to rebuild instances
        ''' when reading XML.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal name As String)
            MyBase.New()
        End Sub

        Public Sub New(ByVal report As Report)
            MyBase.New()
        End Sub

        Public Sub New(ByVal name As String, ByVal report As Report)
            MyBase.New()
        End Sub

#End Region

#Region " Properties "

        <DisplayName("Name")> _
        <Category("Report Item")> _
        <Description("The Name of the Report Item.")> _
        Public Overridable Overloads Property Name() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' ReadOnly(True) only greys the value in the property grid; the public setter remains, so
        ''' XmlSerializer can still restore GUID when reading XML.
        ''' </summary>
        <Category("Report Item")> _
        <[ReadOnly](True)> _
        <Description("The GUID of the Report Item.")> _
        <DisplayName("GUID")> _
        Public Overridable Overloads Property GUID() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        <Category("Report Item")> _
        <DisplayName("Comments")> _
        <Description("The Comments for the Report Item.")> _
        <Editor(GetType(ReportItemTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Overridable Overloads Property Comments() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' The grid converts text for this property through ReportDataRulesList rather than the
        ''' default string converter.
        ''' </summary>
        <Category("Report Condition")> _
        <DisplayName("Rule Name")> _
        <Description("The Name of the Shared Conditional Rule of the Report Item.")> _
        <TypeConverter(GetType(ReportDataRulesList))> _
        Public Property RuleName() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        <Editor(GetType(ReportItemRuleEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        <Description("The Conditional Rule of the Report Item as either XQuery or Python.")> _
        <DisplayName("Rule")> _
        <Category("Report Condition")> _
        Public Property Rule() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        <Category("Report Condition")> _
        <DisplayName("Rule Type")> _
        <Description("The Type of the Report Rule as either XQuery or Python.")> _
        Public Property RuleType() As ReportCondition.RuleTypes
            Get
                Return Nothing
            End Get
            Set(ByVal value As ReportCondition.RuleTypes)

            End Set
        End Property

        ''' <summary>
        ''' The getter and setter pass the reference straight through fValueRules, so editing the
        ''' returned collection changes this rule's list; it stays Nothing until something assigns
        ''' it.
        ''' </summary>
        <Description("The list of Report Value Rules for the Report Expression.")> _
        <DisplayName("Value Rules")> _
        <Category("Report Expression")> _
        <Title("Report Value Rules")> _
        Public Property ValueRules() As ReportValueRules
            Get
                Return Me.fValueRules
            End Get
            Set(ByVal value As ReportValueRules)
                Me.fValueRules = value
            End Set
        End Property

        <Description("The Name of the Report Field Global. If the Field Type is Data then the Field Value will be added to the Report Global. If the Field Type is Field Global the Value of the Report Global will be Output.")> _
        <DisplayName("Field Global")> _
        <Category("Report Data")> _
        <Editor(GetType(ReportGlobalSelector), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property FieldGlobal() As ReportFieldingGlobal
            Get
                Return Nothing
            End Get
            Set(ByVal value As ReportFieldingGlobal)

            End Set
        End Property

        ''' <summary>
        ''' Unlike FieldGlobal, which holds a ReportFieldingGlobal object, the running total is
        ''' identified by a string, matching fRunningTotal.
        ''' </summary>
        <Description("The Name of the Report Field Running Total. If the Field Type is Data then the Field Value will be added to the Running Total. If the Field Type is Running Total the Value of the Running Total will be Output.")> _
        <DisplayName("Running Total")> _
        <Category("Report Data")> _
        <Editor(GetType(ReportRunningTotalSelector), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property RunningTotal() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

#End Region

#Region " Methods "

        ''' <summary>
        ''' Overrides ReportExpressionItem's Overridable ToOutput(xform) and is itself overridden by
        ''' ReportExpressionBaseItem, so for a base item a call through this type runs the base
        ''' item's version.
        ''' </summary>
        Public Overrides Function ToOutput(ByVal xform As String) As String

            Return Nothing

        End Function

        ''' <summary>
        ''' Protected, so only this class and its subclasses such as ReportExpressionBaseItem can
        ''' call it.
        ''' </summary>
        Protected Function ApplyRules(ByVal xform As String) As String
            Return Nothing
        End Function

#End Region

#Region " Property Return "

        ''' <summary>
        ''' Browsable(False) hides it from the grid and XmlIgnore keeps it out of serialized XML, so
        ''' only code reads it.
        ''' </summary>
        <XmlIgnore()> _
        <Browsable(False)> _
        Public ReadOnly Property NameLength As Integer
            Get

                Return 0

            End Get
        End Property

        ''' <summary>
        ''' XmlIgnore keeps it out of the XML; being get-only, XmlSerializer could not read it back
        ''' anyway.
        ''' </summary>
        <XmlIgnore()> _
        <Category("Report Item")> _
        <DisplayName("Type Name")> _
        <[ReadOnly](True)> _
        <Description("The Type Name of the Report Item.")> _
        Public ReadOnly Property TypeName() As String
            Get

                Return Nothing

            End Get
        End Property

        Public Overrides Function [ToString]() As String

            Return Nothing

        End Function

        Public Function RuleToBoolean() As Boolean

            Return True

        End Function

#End Region

    End Class

End Namespace
