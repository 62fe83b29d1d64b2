' Defines the report-field model: ReportFieldShared holds the data-context, field-type, global,
' running-total and query settings, and ReportFielding extends it with expressions, nested fields
' and value rules. ReportFieldingGlobal names a global with an index mode. System.ComponentModel
' attributes decide how a property grid shows and edits each member, and XmlRoot and XmlType fix
' the element names that XML serialization writes. Properties with explicit Get/Set blocks return
' a fixed value (Nothing, True or 0) and their setters discard the input, so reading after a set
' never shows the assigned value. The auto-implemented Expressions, Fields and ValueRules do keep
' what is assigned.
Imports MIROVAN.Serialization
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Web

Namespace DataReportEngine

    Public Class ReportFieldFormattingEditor
        Inherits System.Drawing.Design.UITypeEditor
        ''' <summary>
        ''' GetEditStyle returns Nothing, which VB converts to the zero value of
        ''' UITypeEditorEditStyle. EditValue likewise returns Nothing, so the edited property
        ''' receives Nothing whatever value came in.
        ''' </summary>
        Public Overrides Function GetEditStyle(context As ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return Nothing
        End Function
        Public Overloads Overrides Function EditValue(ByVal context As ITypeDescriptorContext, _
                                             ByVal provider As IServiceProvider, _
                                             ByVal value As [Object]) As [Object]
            Return Nothing
        End Function
    End Class

    '//
    '// Report Fielding 
    '//
    <Serializable>
    <XmlRoot("ReportFielding")> _
    <XmlType(TypeName:="ReportFielding")> _
    Public Class ReportFielding
        Inherits ReportFieldShared

        Private _expression As ReportExpression
        Private _hidden As Boolean

        ''' <summary>
        ''' Hidden always reads True and its setter ignores the value, so a False set from the grid
        ''' or from deserialization does not stick.
        ''' </summary>
        <DisplayName("Hidden")>
        <Description("Builds for Contextual Data but Hides the Report Item Output.")>
        <Category("Report Item")>
        Public Overridable Property Hidden As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)
            End Set
        End Property

        ''' <summary>
        ''' The Report Expressions for the Data Value.
        ''' </summary>
        ''' <returns></returns>
        <DisplayName("Expressions")>
        <Description("The list of Report Expressions for the Report Field.")>
        <ItemName("ReportExpression")>
        <Category("Report Field")>
        <Title("Report Expressions")>
        Public Property Expressions As ReportExpressionBaseItems = Nothing

        ''' <summary>
        ''' The Report Fields for the Report Field.
        ''' </summary>
        <DisplayName("Fields")>
        <Description("The list of Report Fields for the Report Field.")>
        <ItemName("ReportField")>
        <Category("Report Field")>
        <Title("Report Fields")>
        Public Property Fields As ReportBaseFields

        ''' <summary>
        ''' The getter returns Nothing whatever is set. The TypeConverter and Editor attributes
        ''' shape only the grid entry, not what a read returns.
        ''' </summary>
        <DisplayName("Expression")>
        <Description("The Expression for the Report Field Data.")>
        <Category("Report Field")>
        <TypeConverter(GetType(ReportBaseExpressionPropertiesConverter))>
        <Editor(GetType(ReportExpressionContentEditor), GetType(System.Drawing.Design.UITypeEditor))>
        Public Overrides Property Expression As ReportBaseExpression
            Get
                Return Nothing
            End Get
            Set(value As ReportBaseExpression)
            End Set
        End Property

        ''' <summary>
        ''' Being auto-implemented, ValueRules keeps whatever list is assigned and stays Nothing
        ''' until then.
        ''' </summary>
        <DisplayName("Value Rules")>
        <Description("The list of Report Value Rules for the Report Field.")>
        <TitleAttribute("Report Value Rules")>
        <Category("Report Field")>
        Public Property ValueRules As ReportValueRules

        ''' <summary>
        ''' ToOutput returns Nothing for both values of NoFormat, which defaults to False when
        ''' callers omit it.
        ''' </summary>
        Public Function ToOutput(Optional ByVal NoFormat As Boolean = False) As String
            Return Nothing
        End Function
        ''' <summary>
        ''' Returns Nothing for any input string, including an empty or Nothing input.
        ''' </summary>
        Public Overrides Function ApplyExpression(ByVal input As String) As String

            Return Nothing
        End Function
        ''' <summary>
        ''' Returns Nothing for every input, so a caller that chains it after ApplyExpression still
        ''' ends with Nothing.
        ''' </summary>
        Private Function ApplyValueRules(ByVal input As String) As String

            Return Nothing
        End Function
        ''' <summary>
        ''' SetReport, SetParent and both SetItem overloads have empty bodies, so they change no
        ''' state in this class and the order in which they are called makes no difference here.
        ''' </summary>
        Public Overrides Sub SetReport(ReportItem As Report)

        End Sub
        Public Overrides Sub SetParent(Item As ReportBase)

        End Sub
        Public Overrides Sub SetItem(ReportItem As Report, NewParent As ReportBase)

        End Sub
        ''' <summary>
        ''' The tag argument may be any object and is ignored, like the other two arguments.
        ''' </summary>
        Public Overrides Sub SetItem(ReportItem As Report, NewParent As ReportBase, tag As Object)

        End Sub
    End Class


    '//
    '// Report Field Global
    '//
    <Serializable()>
    <TypeConverter(GetType(ReportFieldingGlobalPropertiesConverter))> _
    Public Class ReportFieldingGlobal
        Inherits EngineClassBase

        ''' <summary>
        ''' The members take implicit values Auto = 0, Manual = 1 and CSV = 2.
        ''' </summary>
        Public Enum IndexTypes
            Auto
            Manual
            CSV
        End Enum

        Private _name As String
        Private _indexType As ReportFieldingGlobal.IndexTypes
        Private _indexValue As Integer

        ''' <summary>
        ''' Name of the Report Field Global.
        ''' </summary>
        <DisplayName("Name")>
        <Description("The Name of the Report Field Global.")>
        <Category("Report Global")>
        <Editor(GetType(ReportGlobalSelector), GetType(System.Drawing.Design.UITypeEditor))>
        Public Property Name As String
            Get
                ' Name always reads Nothing, whatever the ReportGlobalSelector editor assigns.
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        <DisplayName("Index Type")>
        <Description("The Index Type of the Report Field Global.")>
        <Category("Report Global")>
        Public Property IndexType As ReportFieldingGlobal.IndexTypes
            Get
                ' In VB an enum-typed getter that returns Nothing yields the zero member, so
                ' IndexType always reads Auto.
                Return Nothing
            End Get
            Set(value As ReportFieldingGlobal.IndexTypes)
            End Set
        End Property

        <DisplayName("Index Value")>
        <Description("The Index Value of the Report Field Global.")>
        <Category("Report Global")>
        Public Property IndexValue As Integer
            Get
                ' IndexValue always reads 0, the Integer default, regardless of the value
                ' assigned.
                Return 0
            End Get
            Set(value As Integer)
            End Set
        End Property

        ''' <summary>
        ''' Returns Nothing instead of the type name, so concatenating an instance with "&amp;" adds
        ''' no text; for example, "G:" &amp; g gives "G:".
        ''' </summary>
        Public Overrides Function ToString() As String

            Return Nothing

        End Function

    End Class

    ''' <summary>
    ''' Deriving from ExpandableObjectConverter lets the grid expand a ReportFieldingGlobal into its
    ''' Name, IndexType and IndexValue sub-properties through the inherited GetProperties, because
    ''' only conversion members are overridden here.
    ''' </summary>
    Public Class ReportFieldingGlobalPropertiesConverter
        Inherits System.ComponentModel.ExpandableObjectConverter
        ''' <summary>
        ''' Answers for the source types the base converter converts.
        ''' </summary>
        Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
            Return MyBase.CanConvertFrom(context, sourceType)
        End Function
        ''' <summary>
        ''' Answers True for every destination type, so no destination is refused up front.
        ''' </summary>
        Public Overrides Function CanConvertTo(context As ITypeDescriptorContext, destinationType As Type) As Boolean
            Return True
        End Function
        ''' <summary>
        ''' Returns Nothing for every value and destination type, including String. The collapsed
        ''' grid row therefore shows no summary text, even though CanConvertTo accepted the type.
        ''' </summary>
        Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, ByVal destType As System.Type) As Object

            Return Nothing

        End Function
    End Class

    ''' <summary>
    ''' XmlType and XmlRoot both use the name ReportFieldings, so a serialized list carries that tag
    ''' whether it is the document root or nested. The class adds no members to its collection base.
    ''' </summary>
    <Serializable>
    <XmlType(TypeName:="ReportFieldings")> _
    <XmlRoot("ReportFieldings")> _
    Public Class ReportFieldings
        Inherits EngineCollectionBase(Of ReportFielding)
    End Class

    ''' <summary>
    ''' The same pattern applies to ReportField items under the ReportFields tag. These items are
    ''' ReportField, not ReportFielding.
    ''' </summary>
    <Serializable>
    <XmlType(TypeName:="ReportFields")> _
    <XmlRoot("ReportFields")> _
    Public Class ReportFields
        Inherits EngineCollectionBase(Of ReportField)
    End Class

    ''' <summary>
    ''' Supplies the data-source settings that ReportFielding inherits. Each explicit property
    ''' returns a fixed default, so derived code reading them sees the first enum member or Nothing.
    ''' </summary>
    <Serializable>
    <XmlRoot("ReportFieldShared")> _
    <XmlType(TypeName:="ReportFieldShared")> _
    Public Class ReportFieldShared
        Inherits ReportBaseField

        ''' <summary>
        ''' FieldContexts supplies the choices for the string ContextType through the EnumType
        ''' attribute, running from None = 0 to Root = 9.
        ''' </summary>
        Public Enum FieldContexts
            None
            XQuery
            Python
            Data
            Manifest
            Container
            Report
            Reporting
            RDL
            Root
        End Enum

        ''' <summary>
        ''' Output = 0 and Always = 1. Because the Evaluation getter returns Nothing, it always
        ''' reads Output.
        ''' </summary>
        Public Enum FieldEvaluation
            Output
            Always
        End Enum

        ''' <summary>
        ''' The members run from Owner = 0 to Root = 7, so a QueryContext getter that returns
        ''' Nothing reads as Owner.
        ''' </summary>
        Public Enum FieldQueryContexts
            Owner
            Parent
            Container
            Report
            Reporting
            RDL
            Manifest
            Root
        End Enum

        ''' <summary>
        ''' Field_Data = 0, Field_Global = 1 and Running_Total = 2, so FieldType, which returns
        ''' Nothing, always reads Field_Data.
        ''' </summary>
        Public Enum FieldTypes
            Field_Data
            Field_Global
            Running_Total
        End Enum

        Private _contextType As String
        Private _fieldType As ReportFieldShared.FieldTypes
        Private _fieldGlobal As ReportFieldingGlobal
        Private _runningTotal As String
        Private _queryName As String
        Private _queryContext As ReportFieldShared.FieldQueryContexts
        Private _queryContainer As String
        Private _evaluation As ReportFieldShared.FieldEvaluation

        ''' <summary>
        ''' ContextType is stored as a String but is edited by StringEnumUIEditor against the
        ''' FieldContexts names. RefreshProperties.All makes the grid re-query every property after
        ''' a change. The getter returns Nothing whatever name is chosen.
        ''' </summary>
        <DisplayName("Context Type")>
        <Description("The Data Context Type of the Report Field as either XQuery, Python or Data.")>
        <Category("Report Data")>
        <Exclusive(True)>
        <EnumType(GetType(ReportFieldShared.FieldContexts))>
        <RefreshProperties(RefreshProperties.All)>
        <Height(160)>
        <Editor(GetType(StringEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))>
        Public Overrides Property ContextType As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        <DisplayName("Field Type")>
        <Description("The Report Field Type. If the Field Type is Data then the Field Value will be Output and added to a Running Total if specified. If the Field Type is Running Total the Value of the Running Total will be Output.")>
        <Category("Report Data")>
        Public Property FieldType As ReportFieldShared.FieldTypes
            Get
                ' Returning Nothing here gives Field_Data, the zero member.
                Return Nothing
            End Get
            Set(value As ReportFieldShared.FieldTypes)
            End Set
        End Property

        ''' <summary>
        ''' Name of the Report Field Global.
        ''' </summary>
        <DisplayName("Field Global")>
        <Description("The Name of the Report Field Global. If the Field Type is Data then the Field Value will be added to the Report Global. If the Field Type is Field Global the Value of the Report Global will be Output.")>
        <Category("Report Data")>
        <Editor(GetType(ReportGlobalSelector), GetType(System.Drawing.Design.UITypeEditor))>
        Public Property FieldGlobal As ReportFieldingGlobal
            Get
                ' FieldGlobal reads Nothing even after a global is selected, so code that
                ' dereferences it needs a Nothing check.
                Return Nothing
            End Get
            Set(value As ReportFieldingGlobal)
            End Set
        End Property

        ''' <summary>
        ''' Name of the Report Field Running Total.
        ''' </summary>
        <DisplayName("Running Total")>
        <Description("The Name of the Report Field Running Total. If the Field Type is Data then the Field Value will be added to the Running Total. If the Field Type is Running Total the Value of the Running Total will be Output.")>
        <Category("Report Data")>
        <Editor(GetType(ReportRunningTotalSelector), GetType(System.Drawing.Design.UITypeEditor))>
        Public Property RunningTotal As String
            Get
                ' RunningTotal reads Nothing whatever name the ReportRunningTotalSelector editor
                ' picks.
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>
        ''' The Name of the Shared Query for the Report Field.
        ''' </summary>
        <DisplayName("Query Name")>
        <Description("The Name of the Shared Query for the Report Field.")>
        <Category("Report Field")>
        <TypeConverter(GetType(ReportDataQueriesList))>
        Public Property QueryName As String
            Get
                ' The ReportDataQueriesList converter provides the grid's choices for this name;
                ' the getter still returns Nothing.
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>
        ''' The Context of the Report Field.
        ''' </summary>
        <DisplayName("Query Context")>
        <Description("The Query Context of the Report Field.")>
        <Category("Report Field")>
        Public Property QueryContext As ReportFieldShared.FieldQueryContexts
            Get
                ' Reads as Owner, the zero member, through the Nothing-to-enum conversion.
                Return Nothing
            End Get
            Set(value As ReportFieldShared.FieldQueryContexts)
            End Set
        End Property

        <DisplayName("Query Container")>
        <Description("The Name of the Query Container Context of the Report Field.")>
        <Category("Report Field")>
        <Editor(GetType(ReportFieldContextEditor), GetType(System.Drawing.Design.UITypeEditor))>
        Public Property QueryContainer As String
            Get
                ' The value is edited through ReportFieldContextEditor, and the getter returns
                ' Nothing.
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>
        ''' The Evaluation for the Report Field.
        ''' </summary>
        <DisplayName("Evaluation")>
        <Description("The Evaluation for the Report Field Data. If Evaluate is Output then the Field is only Evaluated if Output in the Report.")>
        <Category("Report Field")>
        Public Property Evaluation As ReportFieldShared.FieldEvaluation
            Get
                ' Reads as Output, the zero member.
                Return Nothing
            End Get
            Set(value As ReportFieldShared.FieldEvaluation)
            End Set
        End Property

        ''' <summary>
        ''' All four arguments are ByRef, yet the body assigns none of them, so each keeps whatever
        ''' the caller passed; for example, a ParsedQuery of Nothing stays Nothing.
        ''' </summary>
        Public Sub Parse(ByRef ParsedName As String, ByRef ParsedPath As String, ByRef ParsedQuery As ReportQuery, ByRef ParsedContext As String)

        End Sub
        ''' <summary>
        ''' Declared to return a Saxon XdmValue, but returns Nothing for any query string, so
        ''' callers receive no XQuery result to iterate.
        ''' </summary>
        Protected Overrides Function GetFieldContext(ByVal Query As String) As Saxon.Api.XdmValue

            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' CanConvertTo answers True for any type; CanConvertFrom answers as the base converter does.
    ''' </summary>
    Public Class ContextTypePropertiesConverter
        Inherits System.ComponentModel.ExpandableObjectConverter
        ''' <summary>
        ''' Only CanConvertFrom and CanConvertTo are overridden, so any conversion that CanConvertTo
        ''' accepts still goes through the ConvertTo inherited from ExpandableObjectConverter.
        ''' </summary>
        Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
            Return MyBase.CanConvertFrom(context, sourceType)
        End Function
        Public Overrides Function CanConvertTo(context As ITypeDescriptorContext, destinationType As Type) As Boolean
            Return True
        End Function
    End Class

End Namespace
