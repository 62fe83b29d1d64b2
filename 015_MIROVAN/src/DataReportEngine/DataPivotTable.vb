' Defines the serializable model for a data pivot table in a report: a column item built on
' ReportItem, a collection of those columns, a pivot column built on ReportDataTableCell, and a
' type converter for the pivot column. The attributes on each type and property drive two
' consumers. XmlRoot and XmlType fix the XML names that XmlSerializer reads and writes, and
' Category, DisplayName, Description, Editor and TypeConverter decide how a designer property grid
' groups, labels and edits each value. Every type has a public parameterless constructor, which
' XmlSerializer requires in order to rebuild objects when reading.
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO.Compression
Imports System.Web
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Imports MIROVAN.DrawingLibrary

Namespace DataReportEngine
#Region " Report Data Pivot Table Column "

    ''' <summary>
    ''' XmlRoot and XmlType pin the element and type name to ReportDataPivotTableColumn, so renaming
    ''' the class or moving its namespace does not change the XML that existing reports contain.
    ''' </summary>
    <Serializable()> <XmlRoot("ReportDataPivotTableColumn")> <XmlType(TypeName:="ReportDataPivotTableColumn")> _
    Public Class ReportDataPivotTableColumn
        Inherits ReportItem
        '
        'Data Fields
        '
        Private mvarName As String
        Private mvarHeaderText As String
        Private mvarStyling As ReportTableCellStyling
        Private mvarStyleName As String
        Private mvarStyleClass As String
        Private mvarFormatting As ReportFieldFormatting
        Private mvarDataFormat As String
        Private mvarFieldGlobal As String
        Private mvarRunningTotal As String
        Private mvarColumnFunction As ReportExpression
        '
        Public Sub New()
        End Sub

        ''' <summary>
        ''' The property grid gets its value choices for Name from ReportDataTableColumnsList. The
        ''' setter stores whatever it is given, including Nothing or a name another column already
        ''' uses.
        ''' </summary>
        <Description("The Name of the Report Table Column.")> _
        <Category("Report Column")> <DisplayName("Name")> _
            <TypeConverter(GetType(ReportDataTableColumnsList))> _
            Public Overrides Property Name() As String
            Get
                Return mvarName
            End Get
            Set(value As String)
                mvarName = value
            End Set
        End Property

        ''' <summary>
        ''' The grid opens ReportItemTextEditor, a UITypeEditor, to edit HeaderText. The value is
        ''' stored as given, and it stays Nothing until something sets it.
        ''' </summary>
        <Description("The Header Text of the Report Table Column.")> <DisplayName("Header Text")> _
            <Editor(GetType(ReportItemTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        <Category("Report Column")> _
        Public Property HeaderText() As String
            Get
                Return mvarHeaderText
            End Get
            Set(value As String)
                mvarHeaderText = value
            End Set
        End Property

        ''' <summary>
        ''' The grid edits Styling through ReportTableCellStylingEditor and lists it under Report
        ''' Style, alongside StyleName.
        ''' </summary>
        <Description("The Styling for the Report Data Table Cell.")> <DisplayName("Styling")> _
        <Editor(GetType(ReportTableCellStylingEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        <Category("Report Style")> _
        Public Property Styling() As ReportTableCellStyling
            Get
            End Get
            Set(value As ReportTableCellStyling)
            End Set
        End Property

        ''' <summary>
        ''' ReportStylesList acts as the grid's value source for StyleName, so the grid offers
        ''' choices rather than only free text.
        ''' </summary>
        <Category("Report Style")> <DisplayName("Style Name")> <Description("The Style Name of the Report Column.")> _
            <TypeConverter(GetType(ReportStylesList))> _
            Public Property StyleName() As String
            Get
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>
        ''' The grid shows this property as "Style Class", but XmlSerializer uses the property name
        ''' CSSClass as the element name. Code that reflects over or serializes the item must
        ''' therefore use CSSClass.
        ''' </summary>
        <Category("Report CSS")> <Description("The Name of the CSS Style Class for the Report Item. The CSS Class overrides Font styles.")> _
            <DisplayName("Style Class")> <TypeConverter(GetType(CSSStyleClasses))> _
            Public Property CSSClass() As String
            Get
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>
        ''' The grid edits Formatting with ReportFieldFormattingEditor. It sits in the Report Format
        ''' category next to DataFormat.
        ''' </summary>
        <Description("The Data Formatting for the Report Data Table Cell.")> <DisplayName("Formatting")> _
        <Editor(GetType(ReportFieldFormattingEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        <Category("Report Format")> _
        Public Property Formatting() As ReportFieldFormatting
            Get
            End Get
            Set(value As ReportFieldFormatting)
            End Set
        End Property

        ''' <summary>
        ''' DataFormat holds one or more format names in a single string. For example, two formats A
        ''' and B are kept as "A|B", and one format is kept as a plain name with no separator.
        ''' </summary>
        <Category("Report Format")> <DisplayName("Data Format")> _
            <Description("The Names of the Report Data Format(s) delimited by a | separator.")> <TypeConverter(GetType(ReportDataFormatsList))> _
            Public Property DataFormat() As String
            Get
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>
        ''' FieldGlobal is a name chosen through ReportGlobalSelector in the grid, not an object
        ''' reference, so it is serialized as text.
        ''' </summary>
        <Description("The Name of the Report Data Column Field Global.")> <DisplayName("Field Global")> _
            <Editor(GetType(ReportGlobalSelector), GetType(System.Drawing.Design.UITypeEditor))> _
            <Category("Report Data")> _
            Public Property FieldGlobal() As String
            Get
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>
        ''' RunningTotal, like FieldGlobal, is a name picked through a selector editor
        ''' (ReportRunningTotalSelector) and kept as a string.
        ''' </summary>
        <Description("The Name of the Report Data Column Running Total.")> _
            <Editor(GetType(ReportRunningTotalSelector), GetType(System.Drawing.Design.UITypeEditor))> _
            <Category("Report Data")> _
            <DisplayName("Running Total")> _
            Public Property RunningTotal() As String
            Get
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>
        ''' ReportBaseExpressionPropertiesConverter controls how the grid presents the expression's
        ''' own properties, while ReportExpressionEditor supplies the dialog-style editor for it.
        ''' </summary>
        <Description("The Expression for the Report Data Table Column.")> <DisplayName("Expression")> _
            <Editor(GetType(ReportExpressionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
            <TypeConverter(GetType(ReportBaseExpressionPropertiesConverter))> <Category("Report Column")> _
            Public Property Expression() As ReportExpression
            Get

            End Get
            Set(value As ReportExpression)

            End Set
        End Property
        '
        <DisplayName("Editor")> <Editor(GetType(ReportBaseEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        <Description("The Report Properties Page Editor for the Report Item.")> <XmlIgnore()> <Category("Report Item")> _
        Public Property Editor() As ReportDataPivotTableColumn
            Get

            End Get
            Set(value As ReportDataPivotTableColumn)

            End Set
        End Property

        '
        Public Overrides Sub SetReport(ByVal Owner As Report)
        End Sub
        Public Overrides Sub SetParent(ByVal Parent As ReportBase)
        End Sub
        Public Overrides Sub SetNamespace(ByVal e As String)

        End Sub
        ''' <summary>
        ''' The two SetItem overloads, like SetReport, SetParent and SetNamespace above, take their
        ''' arguments and store none of them. As a result, the column keeps no link back to its
        ''' report or parent.
        ''' </summary>
        Public Overrides Sub SetItem(ByVal Owner As Global.MIROVAN.DataReportEngine.Report, ByVal Parent As Global.MIROVAN.DataReportEngine.ReportBase)
        End Sub
        Public Overrides Sub SetItem(ByVal Owner As Global.MIROVAN.DataReportEngine.Report, ByVal Parent As Global.MIROVAN.DataReportEngine.ReportBase, ByVal contextItem As Object)
        End Sub
        '
        Public Overloads Function RuleToBoolean() As Boolean
            ' Declared Overloads, so it is resolved by signature against the base members of the
            ' same name. Callers of this parameterless form on a pivot column always get True.
            Return True
        End Function
        '
    End Class
#End Region
#Region " Report Data Pivot Table Columns "

    ''' <summary>
    ''' The collection gets its storage and item handling from EngineCollectionBase, typed to
    ''' ReportDataPivotTableColumn. The XML attributes fix its element name the same way they do for
    ''' the column type.
    ''' </summary>
    <Serializable()> <XmlRoot("ReportDataPivotTableColumns")> <XmlType(TypeName:="ReportDataPivotTableColumns")> _
    Public Class ReportDataPivotTableColumns
        Inherits EngineCollectionBase(Of ReportDataPivotTableColumn)
        '
        Public Sub New()
        End Sub
        '
    End Class
#End Region
#Region " Report Data Pivot Table Pivot Column "

    ''' <summary>
    ''' The pivot column inherits its cell properties from ReportDataTableCell. The TypeConverter
    ''' attribute makes the grid show it as an expandable node whose sub-properties can be edited in
    ''' place.
    ''' </summary>
    <Serializable()> <XmlRoot("ReportDataPivotTablePivotColumn")> <XmlType(TypeName:="ReportDataPivotTablePivotColumn")> _
    <TypeConverter(GetType(ReportDataPivotTablePivotColumnPropertiesConverter))> _
    Public Class ReportDataPivotTablePivotColumn
        Inherits ReportDataTableCell
        '
        'Data Fields
        '
        Private mvarName As String
        Private mvarHeaderText As String
        '
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Browsable(True) keeps Name visible in the grid. It is filed under Report Item, whereas
        ''' the column type files Name under Report Column.
        ''' </summary>
        <Category("Report Item")> <Browsable(True)> <Description("The Name of the Report Item.")> <DisplayName("Name")> _
        <TypeConverter(GetType(ReportDataTableColumnsList))> _
        Public Overrides Property Name() As String
            Get
                Return mvarName
            End Get
            Set(value As String)
                mvarName = value
            End Set
        End Property

        <Description("The Header Text of the Report Table Column.")> <DisplayName("Header Text")> _
        <Editor(GetType(ReportItemTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        <Category("Report Column")> _
        Public Property HeaderText() As String
            Get
                Return mvarHeaderText
            End Get
            Set(value As String)
                mvarHeaderText = value
            End Set
        End Property
        '
    End Class

    ''' <summary>
    ''' Used only through the TypeConverter attribute on ReportDataPivotTablePivotColumn. Expansion
    ''' in the grid comes from ExpandableObjectConverter, which returns the object's properties as
    ''' child rows.
    ''' </summary>
    Public Class ReportDataPivotTablePivotColumnPropertiesConverter
        Inherits System.ComponentModel.ExpandableObjectConverter
        '
        Public Sub New()
        End Sub
        '
        Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
            ' Reports only the source types the base class can convert. ConvertFrom is not overridden,
            ' so the base class does any actual conversion.
            Return MyBase.CanConvertFrom(context, sourceType)
        End Function
        ''' <summary>
        ''' Reports every destination type as supported. The conversion itself is handed to the base
        ''' ConvertTo, which produces a string for a String destination and raises
        ''' NotSupportedException for types it cannot handle.
        ''' </summary>
        Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
            Return True
        End Function
        Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
            ' No custom formatting is applied, so for a string destination the grid shows the text
            ' the base converter produces for the value.
            Return MyBase.ConvertTo(context, culture, value, destinationType)
        End Function
        '
    End Class
#End Region
End Namespace
