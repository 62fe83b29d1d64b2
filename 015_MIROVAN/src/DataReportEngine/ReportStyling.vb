Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace DataReportEngine

    ''' <summary>
    ''' Report Style Rules.
    ''' </summary>
    <Serializable()>
    <XmlType(TypeName:="ReportStyleRules")>
    <XmlRoot("ReportStyleRules")>
    Public Class ReportStyleRules
        Inherits EngineCollectionBase(Of ReportStyleRule)

    End Class

    ''' <summary>
    ''' StandardValuesCollection for Report Styles.
    ''' </summary>
    Public Class ReportStylesList
        Inherits StringConverter

        ''' <summary>
        ''' Shared, so one array of style names serves every converter instance and every property
        ''' grid in the process.
        ''' </summary>
        Private Shared _styles As String()

        ''' <summary>
        ''' Read Only Report Styles.
        ''' </summary>
        <XmlIgnore()> Public Shared ReadOnly Property Styles As String()
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Gets the Report Styles in a StandardValuesCollection.
        ''' </summary>
        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection

            Return Nothing

        End Function

        ''' <summary>
        ''' Returning True makes the property grid show a drop-down list for any property that uses
        ''' this converter.
        ''' </summary>
        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean

            Return True

        End Function

        ''' <summary>
        ''' Returning True makes the drop-down non-editable, so the grid accepts only the listed
        ''' values and not typed text.
        ''' </summary>
        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean

            Return True

        End Function
    End Class

    ''' <summary>
    ''' Report Styling Properties. Only a Single Precedent section can be applied to the Report.
    ''' </summary>
    <Serializable()>
    <TypeConverter(GetType(ReportStylingPropertiesConverter))>
    Public Class ReportStyling
        Inherits ReportStylingBase

        ''' <summary>
        ''' In Visual Basic, Nothing assigned to an Integer is 0, so a new styling starts at
        ''' precedence 0. Any styling with a higher precedence overwrites it.
        ''' </summary>
        Private _precedence As Integer = Nothing

        Private _border As ReportBorder

        ''' <summary>
        ''' The Report Style Precedence or Priority. A Higher Precedence means the Styling has more Weighting and will Overwrite other Styles with a lower Precedence.
        ''' </summary>
        <Category("Report Style")>
        <DisplayName("Precedence")>
        <Description("The Report Style Precedence or Priority. A Higher Precedence means the Styling has more Weighting and will Overwrite other Styles with a lower Precedence.")>
        Public Property Precedence As Integer
            Get
                Return Nothing
            End Get
            Set(value As Integer)

            End Set
        End Property

        ''' <summary>
        ''' The Report Border Style.
        ''' </summary>
        <DisplayName("Border")>
        <Category("Report Style")>
        <Description("The Report Border Style.")>
        Public Property Border As ReportBorder
            Get
                Return Nothing
            End Get
            Set(value As ReportBorder)

            End Set
        End Property

        ''' <summary>
        ''' Read Only Value if the Report has Style Parameters.
        ''' </summary>
        <Browsable(False)>
        <XmlIgnore>
        Public ReadOnly Property HasStyle As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Attempts to Resolve the Style Query.
        ''' </summary>
        Public Function GetStyle() As String

            Return Nothing

        End Function

    End Class


    ''' <summary>
    ''' Report Styling Editor.
    ''' </summary>
    Public Class ReportStylingEditor
        Inherits System.Drawing.Design.UITypeEditor

        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

            Return Nothing

        End Function

        ''' <summary>
        ''' The property grid stores whatever this returns as the property's new value, so returning
        ''' the incoming value leaves the property unchanged.
        ''' </summary>
        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

            Return Nothing

        End Function
    End Class

    ''' <summary>
    ''' Report Styling Properties.
    ''' </summary>
    <Serializable()>
    <TypeConverter(GetType(ReportStylingPropertiesConverter))>
    Public Class ReportStylingBase
        Inherits ReportBaseStyling

        ''' <summary>
        ''' Nothing assigned to an enum field gives the member whose value is 0, not a null
        ''' reference.
        ''' </summary>
        Private _cssType As ValueTypes = Nothing

        Private _cssQuery As String = Nothing

        Private _cssName As String = Nothing

        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor. Serialized subclasses such as
        ''' ReportStylingRule reach it through their implicit constructors.
        ''' </summary>
        Public Sub New()

        End Sub

        Public Sub New(ByVal e As String, ByVal p As Single, ByVal s As System.Drawing.FontStyle)

        End Sub

        ''' <summary>
        ''' The Report CSS Type as a Literal, XQuery or Python.
        ''' </summary>
        <DisplayName("Style Type")>
        <Category("Report CSS")>
        <Description("The Report CSS Type as a Literal, XQuery or Python.")>
        Public Property CSSType() As ValueTypes
            Get
                Return Nothing
            End Get
            Set(ByVal value As ValueTypes)

            End Set
        End Property

        ''' <summary>
        ''' The Report CSS Query for the CSS Style Class.
        ''' </summary>
        <Category("Report CSS")>
        <DisplayName("Style Query")>
        <Description("The Report CSS Query for the CSS Style Class.")>
        <Editor(GetType(ReportItemQueryEditor), GetType(Drawing.Design.UITypeEditor))>
        Public Property CSSQuery() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' The Name of the Shared Style Query for the CSS Style Class.
        ''' </summary>
        <Category("Report CSS")>
        <DisplayName("Style Name")>
        <Description("The Name of the Shared Style Query for the CSS Style Class.")>
        <TypeConverter(GetType(ReportDataQueriesList))>
        Public Property CSSName() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' Read Only Value if the Report Item has a CSS Class.
        ''' </summary>
        <Browsable(False)>
        <XmlIgnore>
        Public ReadOnly Property HasCSSClass As Boolean
            Get
                Return Not String.IsNullOrEmpty(Me.CSSClass)
            End Get
        End Property

        Public Function GetCSSClass() As String

            Return Nothing

        End Function
    End Class

    ''' <summary>
    ''' This converter is attached by attribute to ReportStyling, ReportStylingBase and
    ''' ReportStylingRule. A change here alters how all three appear and convert in the property
    ''' grid.
    ''' </summary>
    Public Class ReportStylingPropertiesConverter
        Inherits ReportBasePropertiesConverter

        ''' <summary>
        ''' Overrides the CanConvertFrom Property.
        ''' </summary>
        Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As Type) _
             As Boolean

            Return True

        End Function

        ''' <summary>
        ''' Overrides the CanConvertTo Object.
        ''' </summary>
        Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As Type) _
             As Boolean

            Return True

        End Function

        ''' <summary>
        ''' Overrides the ConvertFrom Method.
        ''' </summary>
        Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) _
             As Object

            Return Nothing

        End Function

        ''' <summary>
        ''' Overrides the ConvertTo Object.
        ''' </summary>
        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, _
        ByVal destinationType As Type) As Object

            Return Nothing

        End Function
    End Class

    ''' <summary>
    ''' Report Style Rule.
    ''' </summary>
    <Serializable()>
    <XmlRoot("ReportStylingRule")>
    <XmlType(TypeName:="ReportStylingRule")>
    <TypeConverter(GetType(ReportStylingPropertiesConverter))>
    Public Class ReportStylingRule
        Inherits ReportStyling

        ''' <summary>
        ''' New rules start enabled, so a rule added in the designer is active until it is switched
        ''' off. This class inherits ReportStyling, so each rule also carries its own precedence and
        ''' border.
        ''' </summary>
        Private _enabled As Boolean = True

        Private _rule As String = Nothing

        Private _ruleName As String = Nothing

        ''' <summary>
        ''' Nothing gives the RuleTypes member with value 0.
        ''' </summary>
        Private _ruleType As ReportCondition.RuleTypes = Nothing

        ''' <summary>
        ''' Enables or Disables the Report Item.
        ''' </summary>
        <DisplayName("Enabled")>
        <Category("Report Item")>
        <Description("Enables or Disables the Report Item.")>
        Public Property Enabled() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)

            End Set
        End Property

        ''' <summary>
        ''' The Conditional XQuery or Python Rule for the Report Styling.
        ''' </summary>
        <DisplayName("Rule")>
        <Category("Report Condition")>
        <Description("The Conditional XQuery or Python Rule for the Report Styling.")>
        <Editor(GetType(ReportItemRuleEditor), GetType(Drawing.Design.UITypeEditor))>
        Public Property Rule() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' The Name of the Shared Conditional Rule of the Report Styling.
        ''' </summary>
        <Category("Report Condition")>
        <Description("The Name of the Shared Conditional Rule of the Report Styling.")>
        <TypeConverter(GetType(ReportDataRulesList))>
        <DisplayName("Rule Name")>
        Public Property RuleName() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' The Type of the Report Rule as either XQuery or Python.
        ''' </summary>
        <Category("Report Condition")>
        <Description("The Type of the Report Rule as either XQuery or Python.")>
        <DisplayName("Rule Type")>
        Public Property RuleType() As ReportCondition.RuleTypes
            Get
                Return Nothing
            End Get
            Set(ByVal value As ReportCondition.RuleTypes)

            End Set
        End Property

        ''' <summary>
        ''' Attempts to resolve Conditional Rule.
        ''' </summary>
        Public Function RuleToBoolean() As Boolean

            Return True

        End Function

    End Class

    ''' <summary>
    ''' Conditional Rule Editor.
    ''' </summary>
    Public Class ReportStylingRuleEditor
        Inherits System.Drawing.Design.UITypeEditor

        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

            Return Nothing

        End Function

        ''' <summary>
        ''' The property grid stores whatever this returns as the new rule value, so returning the
        ''' incoming value leaves the rule unchanged.
        ''' </summary>
        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

            Return Nothing

        End Function
    End Class

End Namespace
