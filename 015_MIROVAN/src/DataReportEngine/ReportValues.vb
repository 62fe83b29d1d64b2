' Defines report-model types that are edited in a property grid and stored through XML
' serialization. ReportValueBase holds a value given as a literal, a query literal or a shared
' query name, together with its own expressions and fields. ReportValueRule pairs an input side
' (value, compare method, flag rule, match list) with an output side, and ReportValueRules is a
' collection of these rules. ReportXMLFile and ReportXSLT describe XML and XSLT content. The
' SetReport, SetParent and SetItem overrides call the base first and then pass the owning report
' and parent on to the child collections, so those collections must exist before any of these
' calls.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ComponentModel.Design.Serialization
Imports System.ComponentModel.Design
Imports System.ComponentModel.TypeConverter
Imports System.ComponentModel.Component
Imports System.IO
Imports System.Drawing.Design
Imports System.Globalization
Imports System.Windows.Forms
Imports System.Xml

Imports MIROVAN.DataReportEngine

Namespace DataReportEngine

''' <summary>
''' Report value that stores its source three ways (Value literal, ValueQuery text, ValueName of a
''' shared query), plus one Expression and the Expressions and Fields collections that it wires to
''' the report through the Set* overrides.
''' </summary>
<Serializable()> _
<Editor(GetType(ReportBaseEditor), GetType(UITypeEditor))> _
Public Class ReportValueBase
    Inherits ReportBaseFormat

    ''' <summary>
    ''' XmlIgnore on a private field changes nothing, because XmlSerializer writes only public
    ''' members; the public ValueName property is what gets persisted.
    ''' </summary>
    <XmlIgnore()> _
    Private _valueName As String

    <Editor(GetType(ReportItemQueryEditor), GetType(UITypeEditor))> _
    <Category("Report Values")> _
    <Description("The Query Literal of the Report Value as either XQuery or Python.")> _
    <DisplayName("Query Literal")>
    Public Property ValueQuery As String
        Get
            Return Me._valueQuery
        End Get
        Set(value As String)
            Me._valueQuery = value
        End Set
    End Property
    <XmlIgnore()> _
    Private _valueQuery As String

    ''' <summary>
    ''' The TypeConverter named here controls how the property grid displays and parses the query
    ''' name.
    ''' </summary>
    <TypeConverter(GetType(ReportDataQueriesList))> _
    <DisplayName("Query Name")> _
    <Description("The Name of the Shared Query for the Report Value.")> _
    <Category("Report Values")> _
    Public Property ValueName As String
        Get
            Return Me._valueName
        End Get
        Set(value As String)
            Me._valueName = value
        End Set
    End Property

    <Category("Report Values")> _
    <DisplayName("Value Type")> _
    <Description("The Report Value Type.")> _
    Public Property ValueType As ValueTypes
        Get
            Return _valueType
        End Get
        Set(value As ValueTypes)
            _valueType = value
        End Set
    End Property
    <XmlIgnore()> _
    Private _valueType As ValueTypes

    <Category("Report Values")> _
    <DisplayName("Value Literal")> _
    <Description("The Report Value Literal.")> _
    <Editor(GetType(ReportItemTextEditor), GetType(UITypeEditor))> _
    Public Property Value As String
        Get
            Return Me._value
        End Get
        Set(value As String)
            Me._value = value
        End Set
    End Property
    <XmlIgnore()> _
    Private _value As String

    ''' <summary>
    ''' Value literals with a fixed meaning: "Report" stands for the report's own value.
    ''' </summary>
    Public Enum ValueNames
        ''' <summary>
        ''' ToString matches the enum's name, not its number: ValueNames.Report.ToString gives
        ''' "Report", so a Value of "Report" is displayed specially but a Value of "0" is not.
        ''' </summary>
        Report = 0
    End Enum

    <DisplayName("Expression")> _
    <Description("The Expression for the Report Value.")> _
    <Editor(GetType(ReportExpressionContentEditor), GetType(UITypeEditor))> _
    <Category("Report Values")> _
    <TypeConverter(GetType(ReportBaseExpressionPropertiesConverter))> _
    Public Property Expression As ReportExpression
        Get
            Return Me._expression
        End Get
        Set
            ' In a Set block with no declared parameter, Value is the implicit setter parameter,
            ' and it shadows this class's own Value property inside the accessor.
            Me._expression = Value
        End Set
    End Property
    <XmlIgnore()> _
    Private _expression As ReportExpression

    <DisplayName("Expressions")> _
    <Description("The list of Report Expressions for the Report Value.")> _
    <Category("Report Values")> _
    <ItemName("ReportExpression")> _
    <Title("Report Expressions")> _
    Public Property Expressions As ReportExpressionItems
        Get
            Return Me._expressions
        End Get
        Set
            Me._expressions = Value
        End Set
    End Property
    <XmlIgnore()> _
    Private _expressions As ReportExpressionItems

    <DisplayName("Fields")> _
    <Description("The list of Report Fields for the Report Value.")> _
    <Category("Report Values")> _
    <ItemName("ReportField")> _
    <Title("Report Fields")> _
    Public Property Fields As ReportFieldings
        Get
            Return Me._fields
        End Get
        Set
            Me._fields = Value
        End Set
    End Property
    <XmlIgnore()> _
    Private _fields As ReportFieldings

    Public Overridable Function ToValue() As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Calls the base first, then hands the same owner to both child collections; if _expressions
    ''' or _fields is Nothing, this throws a NullReferenceException.
    ''' </summary>
    Public Overrides Sub SetReport(Owner As Report)
        MyBase.SetReport(Owner)
        Me._expressions.SetReport(Owner)
        Me._fields.SetReport(Owner)
    End Sub

    ''' <summary>
    ''' The base attaches this value to Parent, but the children receive Me, so the value becomes
    ''' the parent of its own expressions and fields.
    ''' </summary>
    Public Overrides Sub SetParent(Parent As ReportBase)
        MyBase.SetParent(Parent)
        Me._expressions.SetParent(Me)
        Me._fields.SetParent(Me)
    End Sub

    Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase)
        MyBase.SetItem(Owner, Parent)
        Me._expressions.SetItem(Owner, Me)
        Me._fields.SetItem(Owner, Me)
    End Sub

    ''' <summary>
    ''' contextItem is passed only to the base; the children get the two-argument SetItem, so they
    ''' never see the context item.
    ''' </summary>
    Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase, contextItem As Object)
        MyBase.SetItem(Owner, Parent, contextItem)
        Me._expressions.SetItem(Owner, Me)
        Me._fields.SetItem(Owner, Me)
    End Sub

    ''' <summary>
    ''' With Value = "Report" this returns "Value: Report Value"; with Value = "Total" it returns
    ''' "Value: Total"; with Value = Nothing the Else branch concatenates Nothing as an empty
    ''' string, giving "Value: ".
    ''' </summary>
    Public Overrides Function ToString() As String
        Select Case Me._value
            Case ValueNames.Report.ToString : Return "Value: Report Value"
            Case Else : Return "Value: " & Me._value
        End Select
    End Function

End Class

''' <summary>
''' Rule definition with an input side (category "Report Value": type, compare method, flag rule,
''' match list, query or query name) and an output side (category "Report Output": output literal,
''' type, query or query name).
''' </summary>
<Serializable()> _
<XmlRoot("ReportValueRule")> _
<XmlType("ReportValueRule")> _
Public Class ReportValueRule
    Inherits ReportItemRuleBase

    ''' <summary>
    ''' Each member is a distinct bit, so flags combine: Less Or Equal = 3, and Greater Or Between =
    ''' 12. Any is bit 64 of its own, not the union of the other bits (which would be 63), and None
    ''' = 0 means no flag is set.
    ''' </summary>
    <Flags()> _
    Public Enum ValueRules
        None = 0
        Equal = 1
        Less = 2
        Greater = 4
        Between = 8
        NotEqual = 16
        Contains = 32
        Any = 64
    End Enum

    ''' <summary>
    ''' Reads and writes this class's own _name field, so the value lives in this object's storage
    ''' and is serialized through this public property.
    ''' </summary>
    <Category("Report Item")> _
    <DisplayName("Name")> _
    <Description("The Name of the Report Item.")> _
    Public Overridable Overloads Property Name As String
        Get
            Return (Me._name)
        End Get
        Set(value As String)
            Me._name = value
        End Set
    End Property
    <XmlIgnore()> _
    Private _name As String

    ''' <summary>
    ''' Excluded from XML; it exists so the property grid can open ReportBaseEditor on the rule
    ''' itself.
    ''' </summary>
    <DisplayName("Editor")> _
    <Description("The Report Properties Page Editor for the Report Item.")> _
    <Category("Report Item")> _
    <Editor(GetType(ReportBaseEditor), GetType(UITypeEditor))> _
    <XmlIgnore()> _
    Public Shadows Property Editor As ReportValueRule
        Get
            ' Assigning to the property name inside Get sets the return value, so the getter
            ' yields this instance; the empty Set throws away any assignment.
            Editor = Me
        End Get
        Set
        End Set
    End Property

    <Category("Report Value")> _
    <DisplayName("Value Type")> _
    <Description("The Report Value Type.")> _
    Public Property ValueType As ValueTypes
        Get
            Return Me._valueType
        End Get
        Set(value As ValueTypes)
            Me._valueType = value
        End Set
    End Property
    Private _valueType As ValueTypes

    <Category("Report Value")> _
    <DisplayName("Value Compare")> _
    <Description("The Report Value Compare Method.")> _
    Public Property ValueCompare As Global.Microsoft.VisualBasic.CompareMethod
        Get
            Return _valueCompare
        End Get
        Set(value As Global.Microsoft.VisualBasic.CompareMethod)
            _valueCompare = value
        End Set
    End Property
    Private _valueCompare As Global.Microsoft.VisualBasic.CompareMethod

    <Category("Report Value")> _
    <DisplayName("Value Rule")> _
    <Description("The Report Value Rule.")> _
    <Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor))> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Property ValueRule As ReportValueRule.ValueRules
        Get
            Return Me._valueRule
        End Get
        Set(value As ReportValueRule.ValueRules)
            _valueRule = value
        End Set
    End Property
    Private _valueRule As ReportValueRule.ValueRules

    <Category("Report Value")> _
    <DisplayName("Values")> _
    <Description("The Report Values as a comma separated list of values to match in the Compare method.")> _
    <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
    Public Property Values As String
        Get
            Return Me._values
        End Get
        Set(value As String)
            Me._values = value
        End Set
    End Property
    <XmlIgnore()> _
    Private _values As String

    <Category("Report Value")> _
    <DisplayName("Value Query")> _
    <Description("The Report Value Query as either XQuery or Python.")> _
    <Editor(GetType(ReportItemQueryEditor), GetType(UITypeEditor))> _
    Public Property ValueQuery As String
        Get
            Return Me._valueQuery
        End Get
        Set(value As String)
            Me._valueQuery = value
        End Set
    End Property
    <XmlIgnore()> _
    Private _valueQuery As String

    <Category("Report Value")> _
    <DisplayName("Value Name")> _
    <Description("The Report Value Name for the Shared Named Query.")> _
    <TypeConverter(GetType(ReportDataQueriesList))> _
    Public Property ValueName As String
        Get
            Return Me._valueName
        End Get
        Set(value As String)
            Me._valueName = value
        End Set
    End Property
    <XmlIgnore()> _
    Private _valueName As String

    <Category("Report Output")> _
    <DisplayName("Output Value")> _
    <Description("The Report Output Value for the Value Rule if the Compare method matches a Value in the list.")> _
    <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
    Public Property OutputValue As String
        Get
            Return Me._outputValue
        End Get
        Set(value As String)
            Me._outputValue = value
        End Set
    End Property
    <XmlIgnore()> _
    Private _outputValue As String

    <Category("Report Output")> _
    <DisplayName("Output Type")> _
    <Description("The Report Output Type.")> _
    Public Property OutputType As ValueTypes
        Get
            Return Me._outputType
        End Get
        Set(value As ValueTypes)
            Me._outputType = value
        End Set
    End Property
    <XmlIgnore()> _
    Private _outputType As ValueTypes

    <Category("Report Output")> _
    <DisplayName("Output Query")> _
    <Description("The Report Output Query as either XQuery or Python.")> _
    <Editor(GetType(ReportItemQueryEditor), GetType(UITypeEditor))> _
    Public Property OutputQuery As String
        Get
            Return Me._outputQuery
        End Get
        Set(value As String)
            Me._outputQuery = value
        End Set
    End Property
    <XmlIgnore()> _
    Private _outputQuery As String

    <Category("Report Output")> _
    <DisplayName("Output Name")> _
    <Description("The Report Output Name for the Shared Named Query.")> _
    <TypeConverter(GetType(ReportDataQueriesList))> _
    Public Property OutputName As String
        Get
            Return Me._outputName
        End Get
        Set(value As String)
            Me._outputName = value
        End Set
    End Property
    <XmlIgnore()> _
    Private _outputName As String

    Public Overloads Function ToValue(e As String, ByRef p As Boolean) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Hidden from the property grid and from XML output.
    ''' </summary>
    <XmlIgnore()> _
    <Browsable(False)> _
    Public ReadOnly Property NameLength As Integer
        Get
            Return 0
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return Nothing
    End Function

End Class

''' <summary>
''' Typed collection of rules, serialized under the element and type name "ReportValueRules".
''' </summary>
<Serializable()> _
<XmlRoot("ReportValueRules")> _
<XmlType("ReportValueRules")> _
Public Class ReportValueRules
    Inherits EngineCollectionBase(Of ReportValueRule)

End Class

''' <summary>
''' Content file for XML sources; it only overrides DataURI to attach file-specific designer
''' attributes, and the editor and converter are set at class level.
''' </summary>
<Serializable()> _
<XmlRoot("ReportXMLFile")> _
<XmlType("ReportXMLFile")> _
<Editor(GetType(ReportXMLFileEditor), GetType(UITypeEditor))> _
<TypeConverter(GetType(ReportContentFilePropertiesConverter))> _
Public Class ReportXMLFile
    Inherits ReportContentFile

    ''' <summary>
    ''' The override adds no storage and forwards both accessors to the base DataURI. The dialog
    ''' filter lists XML files first, then all files.
    ''' </summary>
    <XmlIgnore()> _
    <Category("Report File")> _
    <DefaultValue(True)> _
    <DisplayName("URI File")> _
    <Description("The Location of the File as a Literal URI.")> _
    <Editor(GetType(ContentFilenameEditor), GetType(UITypeEditor))> _
    <FileDialogFilter("XML files (*.xml)|*.xml|All files (*.*)|*.*")> _
    Public Overrides Property DataURI As DataURIBuilder
        Get
            Return MyBase.DataURI
        End Get
        Set(value As DataURIBuilder)
            MyBase.DataURI = value
        End Set
    End Property

End Class

''' <summary>
''' Because GetEditStyle returns Modal, the property grid shows an ellipsis button, and clicking it
''' calls EditValue.
''' </summary>
Public Class ReportXMLFileEditor
    Inherits UITypeEditor

    Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return UITypeEditorEditStyle.Modal
    End Function

    Public Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object
        Return Nothing
    End Function

End Class

''' <summary>
''' XSLT item whose stylesheet is either literal text in Content or a file in ContentFile, with
''' ContentType telling the two apart. Its expressions and fields are wired to the report through
''' the Set* overrides.
''' </summary>
<Serializable()> _
<XmlRoot("ReportXSLT")> _
<XmlType("ReportXSLT")> _
<TypeConverter(GetType(ReportXSLTPropertiesConverter))> _
<Editor(GetType(ReportXSLTEditor), GetType(UITypeEditor))> _
Public Class ReportXSLT
    Inherits ReportItemBase

    <Category("Report XSLT")> _
    <DisplayName("XSLT Literal")> _
    <Description("The Report XSLT Literal Content.")> _
    <Editor(GetType(ReportXSLTContentEditor), GetType(UITypeEditor))> _
    Public Property Content As String
        Get
            Return _content
        End Get
        Set(value As String)
            Me._content = value
        End Set
    End Property
    <XmlIgnore> _
    Private _content As String

    <Category("Report XSLT")> _
    <DisplayName("XSLT Type")> _
    <Description("The Content Type for the Report XSLT. Can be either a Literal or a File for the Content.")> _
    Public Property ContentType As ContentTypes
        Get
            Return _contentType
        End Get
        Set(value As ContentTypes)
            _contentType = value
        End Set
    End Property
    <XmlIgnore()> _
    Private _contentType As ContentTypes

    <Category("Report XSLT")> _
    <DisplayName("XSLT File")> _
    <Description("The Location and Source of the Report XSLT File as specified by a URI.")> _
    Public Property ContentFile As ReportXSLTFile
        Get
            Return _contentFile
        End Get
        Set(value As ReportXSLTFile)
            _contentFile = value
        End Set
    End Property
    <XmlIgnore> _
    Private _contentFile As ReportXSLTFile

    <DisplayName("XSLT Expressions")> _
    <Description("The list of Report Expressions for the Report XSLT.")> _
    <Category("Report Data")> _
    <ItemName("ReportExpression")> _
    <Title("Report Expressions")> _
    Public Property Expressions As ReportExpressionBaseItems
        Get
            Return Me._expressions
        End Get
        Set(value As ReportExpressionBaseItems)
            Me._expressions = value
        End Set
    End Property
    <XmlIgnore()> _
    Private _expressions As ReportExpressionBaseItems

    <DisplayName("XSLT Fields")> _
    <Description("The list of Report Fields for the Report XSLT.")> _
    <Category("Report Data")> _
    <ItemName("ReportField")> _
    <Title("Report Fields")> _
    Public Property Fields As ReportBaseFields
        Get
            Return _fields
        End Get
        Set(value As ReportBaseFields)
            _fields = value
        End Set
    End Property
    <XmlIgnore()> _
    Private _fields As ReportBaseFields

    Public Function ToXSLT() As String
        Return Nothing
    End Function

    Protected Overridable Function ParseFields(e As String) As String
        Return Nothing
    End Function

    Public Function HasXSLT() As Boolean
        Return True
    End Function

    Public Function HasFileXSLT() As Boolean
        Return True
    End Function

    Public Overrides Sub SetReport(Owner As Report)
        MyBase.SetReport(Owner)
        Me._expressions.SetReport(Owner)
        Me._fields.SetReport(Owner)
    End Sub

    ''' <summary>
    ''' Unlike ReportValueBase, the children here get the incoming Parent rather than Me. In
    ''' SetItem, however, they get Me as their parent.
    ''' </summary>
    Public Overrides Sub SetParent(Parent As ReportBase)
        MyBase.SetParent(Parent)
        Me._expressions.SetParent(Parent)
        Me._fields.SetParent(Parent)
    End Sub

    Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase)
        MyBase.SetItem(Owner, Parent)
        Me._expressions.SetItem(Owner, Me)
        Me._fields.SetItem(Owner, Me)
    End Sub

    ''' <summary>
    ''' Forwards contextItem to both child collections, so expressions and fields here receive the
    ''' same context as the XSLT item.
    ''' </summary>
    Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase, contextItem As Object)
        MyBase.SetItem(Owner, Parent, contextItem)
        Me._expressions.SetItem(Owner, Me, contextItem)
        Me._fields.SetItem(Owner, Me, contextItem)
    End Sub

End Class

''' <summary>
''' Linked to ReportXSLT by that class's TypeConverter attribute; it overrides the four conversion
''' entry points of ReportBasePropertiesConverter.
''' </summary>
Public Class ReportXSLTPropertiesConverter
    Inherits ReportBasePropertiesConverter

    Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As System.Type) As Boolean
        Return True
    End Function

    Public Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext, destinationType As System.Type) As Boolean
        Return True
    End Function

    Public Overrides Function ConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object) As Object
        Return Nothing
    End Function

    Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object
        Return Nothing
    End Function

End Class

End Namespace
