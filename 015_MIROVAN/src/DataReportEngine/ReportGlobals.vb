Imports System
Imports System.ComponentModel
Imports System.Collections.Generic
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports System.Xml.Serialization

Namespace DataReportEngine
	''' <summary>
	''' Report Global Class
	''' </summary>
	<Serializable(), Editor(GetType(ReportBaseEditor),GetType(UITypeEditor))>
	Public Class ReportGlobal
		Inherits ReportItemRuleShared

		''' <summary>
		''' Report Global Scope Enumerated Types
		''' </summary>
		Public Enum ScopeTypes
			''' <summary>
			''' Report Scope
			''' </summary>
			Report = 0
			''' <summary>
			''' Report Section Scope
			''' </summary>
			Section = 1
			''' <summary>
			''' Report Group Scope
			''' </summary>
			Group = 2
			''' <summary>
			''' Report Element Scope
			''' </summary>
			Element = 3
		End Enum

		''' <summary>
		''' A new global is report-wide: Report scope paired with the ReportItem.ReportName scope
		''' name. Elements missing from saved XML load as these defaults.
		''' </summary>
		Private _scopeType As ScopeTypes = ScopeTypes.Report
		Private _scopeName As String = ReportItem.ReportName
		''' <summary>
		''' Runtime-only list. ReportGlobalValue has no parameterless constructor and no
		''' Serializable mark. Without XmlIgnore the XmlSerializer could not be built for this
		''' class, and without NonSerialized binary serialization would fail on the list. After
		''' either kind of load this field is Nothing until assigned.
		''' </summary>
		<NonSerialized(), XmlIgnore(), Browsable(false)>
		Public Values As List(Of ReportGlobalValue)

		''' <summary>
		''' Report Glbal Editor
		''' </summary>
		<Editor(GetType(ReportBaseEditor),GetType(UITypeEditor)), Description("The Report Properties Page Editor for the Report Item."), DisplayName("Editor"), Category("Report Item"), XmlIgnore()>
		Public Property Editor() As ReportGlobal
			Get
				' Returns this global so ReportBaseEditor edits the whole item, and assignments
				' are ignored. XmlIgnore keeps the self-reference out of the XML, where it would
				' form a cycle.
				Return Me
			End Get
			Set
			End Set
		End Property

		''' <summary>
		''' Report Global Scope Type
		''' </summary>
		<DisplayName("Scope Type"), Category("Report Data"), Description("The Scope Type of the Report Global.")>
		Public Property ScopeType() As ScopeTypes
			Get
				Return Me._scopeType
			End Get
			Set
				' Type and name are stored separately. Nothing here checks that ScopeName names an
				' item of the chosen ScopeType, so changing one may need a matching change to the
				' other.
				Me._scopeType = Value
			End Set
		End Property

		''' <summary>
		''' Report Global Scope Name
		''' </summary>
		<Description("The Scope Name of the Report Global. Scope Names indentifies the Global as part of a Report, Section, Group or Element. If the Scope matches a Report Item it will only used for that Item."), DisplayName("Scope Name"), Category("Report Data")>
		Public Property ScopeName() As String
			Get
				Return Me._scopeName
			End Get
			Set
				Me._scopeName = Value
			End Set
		End Property

		''' <summary>
		''' Report Global Empty Flag
		''' </summary>
		<Browsable(false), XmlIgnore()>
		Public ReadOnly Property IsEmpty() As Boolean
			Get
				Return true
			End Get
		End Property

		''' <summary>
		''' Report Global Name Length
		''' </summary>
		<Browsable(false), XmlIgnore()>
		Public ReadOnly Property NameLength() As Integer
			Get
				Return 0
			End Get
		End Property

		''' <summary>
		''' Report Global Context Name
		''' </summary>
		<[ReadOnly](true), XmlIgnore(), Description("The Type Name of the Report Item."), DisplayName("Type Name"), Category("Report Item")>
		Public ReadOnly Property TypeName() As String
			Get
				Return Nothing
			End Get
		End Property

		''' <summary>
		''' Report Global Clear
		''' </summary>
		Public Sub Clear()
		End Sub

		''' <summary>
		''' Report Global To Value
		''' </summary>
		Public Overloads Function ToValue(e As Integer) As String
			Return Nothing
		End Function

		''' <summary>
		''' Report Global To Value
		''' </summary>
		Public Overloads Shared Function ToValue(Values As List(Of ReportGlobalValue), e As Integer) As String
			Return Nothing
		End Function

		''' <summary>
		''' Report Global To CSV
		''' </summary>
		Public Overloads Function ToCSV() As String
			Return Nothing
		End Function

		''' <summary>
		''' Report Global To CSV
		''' </summary>
		Public Overloads Shared Function ToCSV(Values As List(Of ReportGlobalValue)) As String
			Return Nothing
		End Function

		''' <summary>
		''' Report Global To String
		''' </summary>
		Public Overrides Function ToString() As String
			Return Nothing
		End Function
	End Class

	''' <summary>
	''' Report Global Value
	''' </summary>
	Public Class ReportGlobalValue

		''' <summary>
		''' Fields start empty rather than Nothing. The setters accept Nothing, so readers should
		''' not assume a non-null string.
		''' </summary>
		Private _name As String = String.Empty
		Private _value As String = String.Empty
		Private _guid As String = String.Empty

		''' <summary>
		''' Report Global Value
		''' </summary>
		Public Sub New(e As String, p As String)
		End Sub

		''' <summary>
		''' Report Global Value
		''' </summary>
		Public Sub New(e As String, p As String, s As String)
		End Sub

		''' <summary>
		''' Report Global Value Name
		''' </summary>
		Public Property Name() As String
			Get
				Return Me._name
			End Get
			Set
				Me._name = Value
			End Set
		End Property

		''' <summary>
		''' Report Global Value Value
		''' </summary>
		Public Property Value() As String
			Get
				Return Me._value
			End Get
			Set
				Me._value = Value
			End Set
		End Property

		''' <summary>
		''' Report Global Value GUID
		''' </summary>
		Public Property GUID() As String
			Get
				Return Me._guid
			End Get
			Set
				Me._guid = Value
			End Set
		End Property

	End Class

	''' <summary>
	''' Report Global Selector
	''' </summary>
	Public Class ReportGlobalSelector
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
	''' Report Globals Collection
	''' </summary>
	<Serializable()>
	Public Class ReportGlobals
		Inherits EngineCollectionBase(Of ReportGlobal)

		''' <summary>
		''' Report Global Index
		''' </summary>
		<Browsable(false), XmlIgnore()>
		Default Public ReadOnly Overloads Property Item(e As Guid) As ReportGlobal
			Get
				Return Nothing
			End Get
		End Property

	End Class
End Namespace
