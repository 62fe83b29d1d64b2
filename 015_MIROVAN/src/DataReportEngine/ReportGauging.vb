Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms

Imports MIROVAN.DataReportEngine.ReportCondition

Namespace DataReportEngine
	''' <summary>
	''' Report Gauge Base Properties Converter Class
	''' </summary>
	Public Class ReportGaugeBasePropertiesConverter
		Inherits ReportBasePropertiesConverter

		''' <summary>
		''' Can Convert From
		''' </summary>
		Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
			Return true
		End Function

		''' <summary>
		''' Can Convert To
		''' </summary>
		Public Overrides Function CanConvertTo(context As ITypeDescriptorContext, destinationType As Type) As Boolean
			Return true
		End Function

		''' <summary>
		''' Convert From
		''' </summary>
		Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object) As Object
			Return Nothing
		End Function

		''' <summary>
		''' Convert To
		''' </summary>
		Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object, destinationType As Type) As Object
			Return Nothing
		End Function

	End Class

	''' <summary>
	''' Report Gauge Image UITypeEditor
	''' </summary>
	Public Class ReportGaugeBaseImageEditor
		Inherits UITypeEditor

		''' <summary>
		''' Get Edit Style
		''' </summary>
		Public Overrides Function GetEditStyle(context As ITypeDescriptorContext) As UITypeEditorEditStyle
			Return Nothing
		End Function

		''' <summary>
		''' Edit Value
		''' </summary>
		Public Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object
			Return Nothing
		End Function
	End Class

	''' <summary>
	''' Report Gauging Class
	''' </summary>
	<Serializable(), XmlRoot( "ReportGauging" ), XmlType( TypeName:="ReportGauging"), Editor(GetType(ReportGaugingImageEditor),GetType(UITypeEditor))>
	Public Class ReportGauging
		Inherits ReportGaugeBase

		''' <summary>
		''' A new gauge starts with the shared ReportItem.Gauging name. The Name setter does no
		''' uniqueness check, so two gauges can share a name.
		''' </summary>
		Private _Name As String = ReportItem.Gauging
		''' <summary>
		''' New gauges start enabled.
		''' </summary>
		Private _Enabled As Boolean = true
		''' <summary>
		''' The text fields start empty rather than Nothing, so a new gauge never reports Nothing.
		''' The setters store whatever they are given, including Nothing.
		''' </summary>
		Private _Comments As String = String.Empty
		Private _ruleName As String = String.Empty
		Private _rule As String = String.Empty
		''' <summary>
		''' Saved gauges with no RuleType element load as XQuery, because XmlSerializer leaves
		''' missing members at these initial values. Changing this default changes how such files
		''' are read.
		''' </summary>
		Private _ruleType As RuleTypes = RuleTypes.XQuery

		''' <summary>
		''' Report Gauging Initializes a new instance of ReportGauging class. 
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Report Item Name
		''' </summary>
		<Description("The Name of the Report Item."), Category("Report Item"), DisplayName("Name")>
		Public Property [Name]() As String
			Get
				Return Me._Name
			End Get
			Set
				' No check for Nothing, empty or duplicate names.
				Me._Name = Value
			End Set
		End Property

		''' <summary>
		''' Report Gauging Flag
		''' </summary>
		<DisplayName("Enabled"), Description("Enables or Disables the Report Item."), Category("Report Item")>
		Public Property Enabled() As Boolean
			Get
				Return Me._Enabled
			End Get
			Set
				Me._Enabled = Value
			End Set
		End Property

		''' <summary>
		''' Report Gauging Comments
		''' </summary>
		<Description("Comments of the Report Item."), DisplayName("Comments"), Category("Report Item"), Editor(GetType(ReportItemTextEditor),GetType(UITypeEditor))>
		Public Property Comments() As String
			Get
				Return Me._Comments
			End Get
			Set
				Me._Comments = Value
			End Set
		End Property

		''' <summary>
		''' Report Gauging Rule Name
		''' </summary>
		<Description("The Name of the Shared Conditional Rule of the Report Item."), TypeConverter(GetType(ReportDataRulesList)), DisplayName("Rule Name"), Category("Report Condition")>
		Public Property RuleName() As String
			Get
				Return Me._ruleName
			End Get
			Set
				' Stored as given. The ReportDataRulesList converter only offers choices in the
				' grid, so code can assign a name that matches no shared rule.
				Me._ruleName = Value
			End Set
		End Property

		''' <summary>
		''' Report Gauging Rule
		''' </summary>
		<Description("The Conditional Rule of the Report Item as either XQuery or Python."), Editor(GetType(ReportItemRuleEditor),GetType(UITypeEditor)), Category("Report Condition"), DisplayName("Rule")>
		Public Property Rule() As String
			Get
				Return Me._rule
			End Get
			Set
				' The rule text is not parsed or checked here. Its language is taken from
				' RuleType, so set the two together.
				Me._rule = Value
			End Set
		End Property

		''' <summary>
		''' Report Rule Type
		''' </summary>
		<Description("The Type of the Report Rule as either XQuery or Python."), Category("Report Condition"), DisplayName("Rule Type")>
		Public Property RuleType() As RuleTypes
			Get
				Return Me._ruleType
			End Get
			Set
				Me._ruleType = Value
			End Set
		End Property

		''' <summary>
		''' Report Gauging Editor
		''' </summary>
		<Category("Report Item"), DisplayName("Editor"), XmlIgnore(), Description("The Report Properties Page Editor for the Report Item."), Editor(GetType(ReportBaseEditor),GetType(UITypeEditor))>
		Public Property Editor() As ReportGauging
			Get
				' Returns the gauge itself so ReportBaseEditor gets the whole item from the
				' property grid, and assignments are ignored. XmlIgnore keeps this self-reference
				' out of the XML, where it would form a cycle the serializer cannot write.
				Return Me
			End Get
			Set
			End Set
		End Property

		''' <summary>
		''' Rule To Boolean
		''' </summary>
		Public Overloads Function RuleToBoolean() As Boolean
			Return true
		End Function

		''' <summary>
		''' To String
		''' </summary>
		Public Overrides Function ToString() As String
			Return Nothing
		End Function
	End Class

	''' <summary>
	''' Report Gauging Properties Converter
	''' </summary>
	Public Class ReportGaugingPropertiesConverter
		Inherits ExpandableObjectConverter

		''' <summary>
		''' Property Converter Initializes a new instance of ReportGaugingPropertiesConverter class.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Can Convert From
		''' </summary>
		Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
			Return MyBase.CanConvertFrom(context, sourceType)
		End Function

		''' <summary>
		''' Can Convert To
		''' </summary>
		Public Overrides Function CanConvertTo(context As ITypeDescriptorContext, destinationType As Type) As Boolean
			Return true
		End Function

		''' <summary>
		''' Convert To
		''' </summary>
		Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object, destinationType As Type) As Object
			Return Nothing
		End Function
	End Class

	''' <summary>
	''' Report Gauging Image Editor
	''' </summary>
	Public Class ReportGaugingImageEditor
		Inherits UITypeEditor

		''' <summary>
		''' Get Edit Style
		''' </summary>
		Public Overrides Function GetEditStyle(context As ITypeDescriptorContext) As UITypeEditorEditStyle
			Return Nothing
		End Function

		''' <summary>
		''' Edit Value
		''' </summary>
		Public Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object
			Return Nothing
		End Function
	End Class
End Namespace
