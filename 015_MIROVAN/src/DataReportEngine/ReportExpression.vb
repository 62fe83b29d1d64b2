' Declares the serializable report expression and report field types, plus the property-grid
' editor and type converter that present them. Each public property carries ComponentModel
' attributes that choose its grid category, label, UITypeEditor or TypeConverter. XmlIgnore keeps
' computed or editor-only properties out of XmlSerializer output. The field evaluation signatures
' take Saxon XdmValue items, so field queries run over the Saxon XQuery data model. The formatting
' class names its converter through a TypeConverter attribute, so the grid converts formatting
' values through that converter.
Imports System.Text
Imports System.Drawing.Design
Imports System.Drawing
Imports System.ComponentModel
Imports System.Globalization
Imports System.Xml.Serialization
Imports Saxon.Api

Namespace DataReportEngine
    ''' <summary>
    ''' The type-level Editor attribute makes ReportBaseEditor the grid editor for any property
    ''' typed as ReportExpressionShared, and Serializable allows binary serialization of instances.
    ''' </summary>
    <Serializable, Editor(GetType(ReportBaseEditor), GetType(UITypeEditor))> Public Class ReportExpressionShared

        Inherits ReportItemRuleShared

#Region " Properties "

        ''' <summary>
        ''' Typed as the ReportBaseExpression.Scopes enum, so the default enum converter gives the
        ''' grid a drop-down of that enum's members.
        ''' </summary>
        <Category("Report Expression"), Description("The Expression Scope Type as either Global or Private."), DisplayName("Scope")> Public Property Scope() As ReportBaseExpression.Scopes

        ''' <summary>
        ''' RefreshProperties.All makes the grid re-query and redraw every property after Content
        ''' changes, so rows that depend on the content show current values.
        ''' </summary>
        <Category("Report Expression"), Description("The Content of the Report Expression."), DisplayName("Content"), Editor(GetType(ReportExpressionContentEditor), GetType(UITypeEditor)), RefreshProperties(RefreshProperties.All)> Public Property Content() As String

        ''' <summary>
        ''' Auto-implemented, so it stays Nothing until it is assigned or deserialized; callers must
        ''' allow for that before enumerating fields.
        ''' </summary>
        <Category("Report Expression"), Description("The list of Report Fields for the Report Expression."), DisplayName("Fields"), Title("Report Fields"), ItemName("ReportField")> Public Property Fields() As ReportBaseFields

        ''' <summary>
        ''' The getter yields Nothing and the setter discards its value, so this row carries no
        ''' data; it gives the grid a row whose ReportBaseEditor opens the properties page, and
        ''' XmlIgnore keeps it out of XML.
        ''' </summary>
        <Category("Report Item"), Description("The Report Properties Page Editor for the Report Item."), DisplayName("Editor"), Editor(GetType(ReportBaseEditor), GetType(UITypeEditor)), XmlIgnore()> Public Property Editor() As ReportExpressionShared
            Get
                Return Nothing
            End Get
            Set(ByVal value As ReportExpressionShared)
            End Set
        End Property

#End Region

#Region " Methods "

        ''' <summary>
        ''' Callers receive Nothing; VB string concatenation treats that as empty, but calling
        ''' String members such as Length on it throws NullReferenceException.
        ''' </summary>
        Public Function ToOutput() As String
            Return Nothing
        End Function

        ''' <summary>
        ''' The argument e is not read, so the result is the same for any input text.
        ''' </summary>
        Public Function Evaluate(ByVal e As String) As String
            Return Nothing
        End Function

        ''' <summary>
        ''' The body is empty and does not call MyBase.SetReport, so any base-class handling of the
        ''' owner is skipped for expressions.
        ''' </summary>
        Public Overrides Sub SetReport(ByVal Owner As Report)

        End Sub

        ''' <summary>
        ''' Browsable(False) hides it from the grid and XmlIgnore leaves it out of XML; it always
        ''' reports 0.
        ''' </summary>
        <Browsable(False), XmlIgnore()> Public ReadOnly Property NameLength() As Integer
            Get
                Return 0
            End Get
        End Property

        ''' <summary>
        ''' The ReadOnly attribute greys the row out in the grid, and having no setter also keeps
        ''' XmlSerializer from writing it.
        ''' </summary>
        <Category("Report Item"), Description("The Type Name of the Report Item."), DisplayName("Type Name"), XmlIgnore(), [ReadOnly](True)> Public ReadOnly Property TypeName() As String
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Lists and grid cells that show an item through ToString get Nothing from this override.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Nothing
        End Function

#End Region

    End Class

    ''' <summary>
    ''' Attached to ReportFieldBase.Content through its Editor attribute, so the grid asks this
    ''' editor how to edit the field query.
    ''' </summary>
    Public Class ReportItemQueryEditor

        Inherits UITypeEditor

        ''' <summary>
        ''' Nothing becomes the zero value of UITypeEditorEditStyle, which is neither Modal nor
        ''' DropDown, so the grid shows no button to open an editor.
        ''' </summary>
        Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
            Return Nothing
        End Function

        ''' <summary>
        ''' When the grid calls this, the returned object becomes the property's new value; the
        ''' incoming value is ignored.
        ''' </summary>
        Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' XmlRoot and XmlType fix the element and type name that XmlSerializer uses as
    ''' "ReportFieldBase".
    ''' </summary>
    <Serializable(), XmlRoot("ReportFieldBase"), XmlType(TypeName:="ReportFieldBase")> Public Class ReportFieldBase

        Inherits ReportBaseFormat

#Region " Enumerations "

        ''' <summary>
        ''' Numbered from zero in declaration order: None is 0, XQuery 1, Python 2 and Root 6.
        ''' ContextType stores the member name as text and names this enum through its EnumType
        ''' attribute.
        ''' </summary>
        Public Enum FieldContexts
            None
            XQuery
            [Python]
            Data
            Manifest
            Report
            Root
        End Enum

#End Region

#Region " Variables "

        Private m_Expression As ReportBaseFieldExpression
        ''' <summary>
        ''' Protected so that derived field types can set it; it defaults to False, and HasErrors
        ''' exposes it read-only.
        ''' </summary>
        Protected m_HasErrors As Boolean

#End Region

#Region " Constructors "

        ''' <summary>
        ''' XmlSerializer needs this public parameterless constructor to rebuild fields from XML.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' The string argument is not stored, so every property keeps its default value.
        ''' </summary>
        Public Sub New(ByVal e As String)

        End Sub

#End Region

#Region " Properties "

        ''' <summary>
        ''' Hidden from the grid and left out of XML, so the error state is never persisted and
        ''' holds only for the current instance.
        ''' </summary>
        <Browsable(False), XmlIgnore()> Public ReadOnly Property HasErrors() As Boolean
            Get
                Return m_HasErrors
            End Get
        End Property

        ''' <summary>
        ''' Passes straight through to the base property. The override lets the field re-declare the
        ''' attributes so Name shows in the grid under Report Item.
        ''' </summary>
        <Browsable(True), Category("Report Item"), DisplayName("Name"), Description("The Name of the Report Field.")> Public Overrides Property Name() As String
            Get
                Return MyBase.Name
            End Get
            Set(ByVal value As String)
                MyBase.Name = value
            End Set
        End Property

        <Category("Report Data"), Description("The Data Context of the Report Field."), DisplayName("Data Context"), Editor(GetType(ReportFieldContextEditor), GetType(UITypeEditor))> Public Property DataContext() As String

        ''' <summary>
        ''' Kept as a String rather than FieldContexts, so XML holds the member name as text and the
        ''' property type itself does not reject names outside the enum.
        ''' </summary>
        <Category("Report Data"), Description("The Data Context Type of the Report Field as either XQuery, Python or Data."), DisplayName("Context Type"), EnumType(GetType(ReportFieldBase.FieldContexts)), RefreshProperties(RefreshProperties.All), Editor(GetType(StringEnumUIEditor), GetType(UITypeEditor)), Height(120), Exclusive(True)> Public Overridable Property ContextType() As String

        ''' <summary>
        ''' ReportItemQueryEditor decides how this query is edited in the grid.
        ''' </summary>
        <Category("Report Field"), Description("The Content of the Report Field Query."), DisplayName("Query"), Editor(GetType(ReportItemQueryEditor), GetType(UITypeEditor))> Public Property Content() As String

        <Category("Report Field"), Description("The Query Type of the Report Field as either an XQuery or Python."), DisplayName("Query Type")> Public Property QueryType() As ReportSharedQuery.QueryTypes

        ''' <summary>
        ''' The getter yields Nothing and the setter discards its value, so values assigned here are
        ''' not kept; the TypeConverter controls how the grid shows the row.
        ''' </summary>
        <Category("Report Field"), Description("The Expression for the Report Field Data."), DisplayName("Expression"), Editor(GetType(ReportExpressionContentEditor), GetType(UITypeEditor)), TypeConverter(GetType(ReportBaseExpressionPropertiesConverter))> Public Overridable Property Expression() As ReportBaseExpression
            Get
                Return Nothing
            End Get
            Set(ByVal value As ReportBaseExpression)
            End Set
        End Property

        <Category("Report Output"), Description("The Sequence Separator for the Report Data Field XQuery Sequence."), DisplayName("Sequence Separator")> Public Property SequenceSeparator() As String

        <Category("Report Output"), Description("The Report Field Outputs."), DisplayName("Field Output"), Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor)), RefreshProperties(RefreshProperties.All)> Public Property FieldOutput() As FieldOutputs

        ''' <summary>
        ''' Stores its value in the base property; the override attaches the ReportDataConstantsList
        ''' converter, which supplies the grid's value list.
        ''' </summary>
        <Category("Report Field"), Description("The Report Field Constant."), DisplayName("Constant"), TypeConverter(GetType(ReportDataConstantsList))> Public Overrides Property Constant() As String
            Get
                Return MyBase.Constant
            End Get
            Set(ByVal value As String)
                MyBase.Constant = value
            End Set
        End Property

        <Category("Report Field"), Description("The Extensible Stylesheet Language Transformations (XSLT) for the Report Field Data."), DisplayName("XSLT")> Public Property XSLT() As ReportXSLT

        ''' <summary>
        ''' Brackets are needed because Namespace is a VB keyword.
        ''' </summary>
        <Category("Report Data"), Description("The Report Item Namespace."), DisplayName("Namespace"), TypeConverter(GetType(ReportDataNamespacesList))> Public Property [Namespace]() As String

        <Category("Report Debug"), Description("The Log Error option for the Report Field Data."), DisplayName("Log Error")> Public Property LogError() As Boolean

        <Category("Report Error"), Description("The Error Option for the Report Field. Report Fields can be hidden if the Field has Errors."), DisplayName("Error Option")> Public Property ErrorOption() As ReportItemBase.ErrorOptions

        <Category("Report Error"), Description("The Report Error Message for the Report Field Error Output Option."), DisplayName("Error Message"), Editor(GetType(ContentEditor), GetType(UITypeEditor))> Public Property ErrorMessage() As String

#End Region

#Region " Methods "

        Public Function ToOutput() As String
            Return Nothing
        End Function

        ''' <summary>
        ''' y is optional and defaults to Nothing, so callers with no XdmValue can omit it.
        ''' </summary>
        Public Function Evaluate(ByVal e As String, ByVal p As String, ByVal s As ReportQuery, ByVal x As String, Optional ByVal y As XdmValue = Nothing) As String
            Return Nothing
        End Function

        ''' <summary>
        ''' A Protected four-argument overload, separate from the public parameterless ToOutput; VB
        ''' chooses between them by argument count.
        ''' </summary>
        Protected Function ToOutput(ByVal e As String, ByVal p As String, ByVal s As ReportQuery, ByVal x As String) As String
            Return Nothing
        End Function

        Public Function ApplyConstant(ByVal e As String) As String
            Return Nothing
        End Function

        Public Overridable Function ApplyExpression(ByVal e As String) As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Shares its name with the public parameterless overload below, which returns a String
        ''' rather than an XdmValue; only this one is Overridable.
        ''' </summary>
        Protected Overridable Function GetFieldContext(ByVal e As String) As XdmValue
            Return Nothing
        End Function

        Protected Function ParseQueries(ByVal e As String) As String
            Return Nothing
        End Function

        Private Function BuildSequence(ByVal e As XdmValue) As StringBuilder
            Return Nothing
        End Function

        Public Function GetFieldContext() As String
            Return Nothing
        End Function

        ''' <summary>
        ''' None of these hook overrides calls MyBase, so base-class wiring of owner and parent does
        ''' not run for this type.
        ''' </summary>
        Public Overrides Sub SetReport(ByVal Owner As Report)

        End Sub

        Public Overrides Sub SetParent(ByVal Parent As ReportBase)

        End Sub

        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)

        End Sub

        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)

        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Hides the inherited Name, Comments and GUID from both the grid and XML. Because these are
    ''' auto-implemented overrides, each has its own backing field, separate from the base storage.
    ''' </summary>
    <Serializable, TypeConverter(GetType(ReportFieldFormattingPropertiesConverter))> Public Class ReportFieldFormatting

        Inherits ReportDataFormatBase

        <Browsable(False), XmlIgnore()> Public Overrides Property Name() As String

        <Browsable(False), XmlIgnore()> Public Overrides Property Comments() As String

        <Browsable(False), XmlIgnore()> Public Overrides Property GUID() As String

    End Class

    Public Class ReportFieldFormattingPropertiesConverter

        Inherits ReportBasePropertiesConverter

        ''' <summary>
        ''' Accepts every source type.
        ''' </summary>
        Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Accepts every destination type.
        ''' </summary>
        Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Callers get Nothing back for any input value or culture.
        ''' </summary>
        Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
            Return Nothing
        End Function

        Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
            Return Nothing
        End Function

    End Class

End Namespace
