Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Design

Namespace DataReportEngine

''' <summary>
''' The Report Data Table Cell class used for the Report Body Tabular, and Graph Bodies.
''' </summary>
<System.Serializable(), System.Xml.Serialization.XmlRootAttribute("ReportDataTableCell"), System.Xml.Serialization.XmlType(TypeName:="ReportDataTableCell")> _
Public Class ReportDataTableCell
    Inherits MIROVAN.DataReportEngine.ReportItem

    ''' <summary>
    ''' Browsable(False) hides the GUID from the grid, but it is still written to XML. The setter
    ''' keeps whatever it is given, and no format check happens here.
    ''' </summary>
    Private _GUID As System.String
    ''' <summary>
    ''' The format according to GUID: {00000000-0000-0000-0000-000000000000}
    ''' </summary>
    <Browsable(False)> _
    Public Overrides Property GUID() As System.String
        Get
            Return Me._GUID
        End Get
        Set(ByVal value As System.String)
            Me._GUID = value
        End Set
    End Property

    ''' <summary>
    ''' No constructor assigns Styling, Formatting or Expression, so a new cell holds Nothing for
    ''' them until code or deserialization sets them. Callers must check for Nothing before use.
    ''' </summary>
    Private _Styling As MIROVAN.DataReportEngine.ReportTableCellStyling
    ''' <summary>
    ''' The Styling for the Report Data Table Cell.
    ''' </summary>
    <Category("Report Style")> _
    <Description("The Styling for the Report Data Table Cell.")> _
    <Editor(GetType(MIROVAN.DataReportEngine.ReportTableCellStylingEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <DisplayName("Styling")> _
    Public Property Styling() As MIROVAN.DataReportEngine.ReportTableCellStyling
        Get
            Return Me._Styling
        End Get
        Set(ByVal value As MIROVAN.DataReportEngine.ReportTableCellStyling)
            Me._Styling = value
        End Set
    End Property

    ''' <summary>
    ''' ReportStylesList supplies the names shown in the grid, but the setter accepts any string.
    ''' </summary>
    Private _StyleName As String
    ''' <summary>
    ''' The Style Name of the Report Column.
    ''' </summary>
    <Category("Report Style")> _
    <Description("The Style Name of the Report Column.")> _
    <DisplayName("Style Name")> _
    <TypeConverter(GetType(ReportStylesList))> _
    Public Property StyleName() As System.String
        Get
            Return Me._StyleName
        End Get
        Set(ByVal value As System.String)
            Me._StyleName = value
        End Set
    End Property

    ''' <summary>
    ''' CSSStyleClasses supplies the class names offered in the grid. The stored value is just the
    ''' name and is not checked here.
    ''' </summary>
    Private _CSSClass As String
    ''' <summary>
    ''' The Name of the CSS Style Class for the Report Item. The CSS Class overrides Font styles.
    ''' </summary>
    <Category("Report CSS")> _
    <Description("The Name of the CSS Style Class for the Report Item. The CSS Class overrides Font styles.")> _
    <DisplayName("Style Class")> _
    <TypeConverter(GetType(CSSStyleClasses))> _
    Public Overloads Property CSSClass() As String
        Get
            Return Me._CSSClass
        End Get
        Set(ByVal value As String)
            Me._CSSClass = value
        End Set
    End Property

    Private _Formatting As MIROVAN.DataReportEngine.ReportFieldFormatting
    ''' <summary>
    ''' The Data Formatting for the Report Data Table Cell.
    ''' </summary>
    <Category("Report Format")> _
    <Description("The Data Formatting for the Report Data Table Cell.")> _
    <Editor(GetType(MIROVAN.DataReportEngine.ReportFieldFormattingEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <DisplayName("Formatting")> _
    Public Property Formatting() As MIROVAN.DataReportEngine.ReportFieldFormatting
        Get
            Return Me._Formatting
        End Get
        Set(ByVal value As MIROVAN.DataReportEngine.ReportFieldFormatting)
            Me._Formatting = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as one raw string, so two formats named A and B are stored as "A|B". Nothing here
    ''' checks that the names exist.
    ''' </summary>
    Private _DataFormat As String
    ''' <summary>
    ''' The Names of the Report Data Format(s) delimited by a | separator.
    ''' </summary>
    <Category("Report Format")> _
    <Description("The Names of the Report Data Format(s) delimited by a | separator.")> _
    <DisplayName("Data Format")> _
    <TypeConverter(GetType(ReportDataFormatsList))> _
    Public Overloads Property DataFormat() As String
        Get
            Return Me._DataFormat
        End Get
        Set(ByVal value As String)
            Me._DataFormat = value
        End Set
    End Property

    ''' <summary>
    ''' ReportGlobalSelector supplies the choice, and only the global's name is stored.
    ''' </summary>
    Private _FieldGlobal As String
    ''' <summary>
    ''' The Name of the Report Data Column Field Global.
    ''' </summary>
    <Category("Report Data")> _
    <Description("The Name of the Report Data Column Field Global.")> _
    <DisplayName("Field Global")> _
    <Editor(GetType(ReportGlobalSelector), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property FieldGlobal() As String
        Get
            Return Me._FieldGlobal
        End Get
        Set(ByVal value As String)
            Me._FieldGlobal = value
        End Set
    End Property

    ''' <summary>
    ''' ReportRunningTotalSelector supplies the choice, and only the running total's name is stored.
    ''' </summary>
    Private _RunningTotal As System.String
    ''' <summary>
    ''' The Name of the Report Data Column Running Total.
    ''' </summary>
    <Category("Report Data")> _
    <Description("The Name of the Report Data Column Running Total.")> _
    <DisplayName("Running Total")> _
    <Editor(GetType(ReportRunningTotalSelector), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property RunningTotal() As System.String
        Get
            Return Me._RunningTotal
        End Get
        Set(ByVal value As System.String)
            Me._RunningTotal = value
        End Set
    End Property

    ''' <summary>
    ''' The converter lets the grid expand the expression in place, while ReportExpressionEditor
    ''' opens a separate editor. Both edit this one property.
    ''' </summary>
    Private _Expression As ReportExpression
    ''' <summary>
    ''' The Expression for the Report Data Table Column.
    ''' </summary>
    <Category("Report Column")> _
    <Description("The Expression for the Report Data Table Column.")> _
    <DisplayName("Expression")> _
    <TypeConverter(GetType(ReportBaseExpressionPropertiesConverter))> _
    <Editor(GetType(ReportExpressionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property Expression() As ReportExpression
        Get
            Return Me._Expression
        End Get
        Set(ByVal value As ReportExpression)
            Me._Expression = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps this property out of the saved XML. It exists so the property grid shows an
    ''' Editor entry that opens ReportBaseEditor for the whole cell.
    ''' </summary>
    <XmlIgnore()> _
    <Category("Report Item")> _
    <Description("The Report Properties Page Editor for the Report Item.")> _
    <DisplayName("Editor")> _
    <Editor(GetType(ReportBaseEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property [Editor]() As MIROVAN.DataReportEngine.ReportDataTableCell
        Get

        End Get
        Set(ByVal value As MIROVAN.DataReportEngine.ReportDataTableCell)

        End Set
    End Property

    ''' <summary>
    ''' Sets the Report for the Report Item.
    ''' </summary>
    Public Overrides Sub SetReport(ByVal Owner As MIROVAN.DataReportEngine.Report)

    End Sub

    ''' <summary>
    ''' Sets the Parent for the Report Item.
    ''' </summary>
    Public Overrides Sub SetParent(ByVal Parent As MIROVAN.DataReportEngine.ReportBase)

    End Sub

    ''' <summary>
    ''' Sets the XML Namespace for the Item.
    ''' </summary>
    Public Overrides Sub SetNamespace(ByVal e As String)

    End Sub

    ''' <summary>
    ''' Sets the Report and Parent for the Report Item.
    ''' </summary>
    Public Overrides Sub SetItem(ByVal Owner As MIROVAN.DataReportEngine.Report, ByVal Parent As MIROVAN.DataReportEngine.ReportBase)

    End Sub

    ''' <summary>
    ''' Sets the Report and Parent for the Report Item.
    ''' </summary>
    Public Overrides Sub SetItem(ByVal Owner As MIROVAN.DataReportEngine.Report, ByVal Parent As MIROVAN.DataReportEngine.ReportBase, ByVal contextItem As Object)

    End Sub

End Class

''' <summary>
''' The Report Item Type Converter (which hides Properties in Property Grid).
''' </summary>
Public Class ReportDataTableCellPropertiesConverter
    Inherits ExpandableObjectConverter

    ''' <summary>
    ''' Returns True only for the source types the base converter converts, so the property grid
    ''' does not take typed text for this item.
    ''' </summary>
    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As System.Boolean
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    ''' <summary>
    ''' Likewise every destination type is reported as supported, so any target type the grid asks
    ''' for is treated as convertible.
    ''' </summary>
    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destType As System.Type) As System.Boolean
        Return True
    End Function

    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destType As System.Type) As Object

    End Function

End Class

''' <summary>
''' The Report Data Table Cell Editor Class.
''' </summary>
Public Class ReportDataTableCellEditor
    Inherits UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

    End Function

    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

    End Function

End Class

''' <summary>
''' The Report Data Table Cell Value Styling Class.
''' </summary>
<System.Serializable(), System.Xml.Serialization.XmlRootAttribute("ReportDataTableCellValueStyling"), System.Xml.Serialization.XmlType(TypeName:="ReportDataTableCellValueStyling"), System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter)), System.ComponentModel.Editor(GetType(ReportDataTableCellValueStylingEditor), GetType(System.Drawing.Design.UITypeEditor))> _
Public Class ReportDataTableCellValueStyling
    Inherits MIROVAN.DataReportEngine.ReportTableCellStyling

    ''' <summary>
    ''' This follows the cell's pattern. It is not serialized and serves only as a property-grid
    ''' entry that opens ReportBaseEditor.
    ''' </summary>
    <XmlIgnore()> _
    <Category("Report Item")> _
    <Description("The Report Properties Page Editor for the Report Item.")> _
    <DisplayName("Editor")> _
    <Editor(GetType(ReportBaseEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property [Editor]() As MIROVAN.DataReportEngine.ReportDataTableCellValueStyling
        Get

        End Get
        Set(ByVal value As MIROVAN.DataReportEngine.ReportDataTableCellValueStyling)

        End Set
    End Property

    Private _Name As String
    ''' <summary>
    ''' The Name of the Report Item.
    ''' </summary>
    <Description("The Name of the Report Item.")> _
    <DisplayName("Name")> _
    <Category("Report Item")> _
    Public Overridable Overloads Property Name() As System.String
        Get
            Return Me._Name
        End Get
        Set(ByVal value As System.String)
            Me._Name = value
        End Set
    End Property

    Private _ValueType As MIROVAN.DataReportEngine.ValueTypes
    ''' <summary>
    ''' The Report Styling Value Type.
    ''' </summary>
    <Category("Report Cell")> _
    <Description("The Report Styling Value Type.")> _
    <DisplayName("Value Type")> _
    Public Property ValueType() As MIROVAN.DataReportEngine.ValueTypes
        Get
            Return Me._ValueType
        End Get
        Set(ByVal value As MIROVAN.DataReportEngine.ValueTypes)
            Me._ValueType = value
        End Set
    End Property

    ''' <summary>
    ''' Binary compares by character code, so "abc" does not match "ABC", while Text ignores case.
    ''' Binary is the zero value of CompareMethod, so it is the default when nothing has been set.
    ''' </summary>
    Private _Compare As Microsoft.VisualBasic.CompareMethod
    ''' <summary>
    ''' The Report Styling Value Compare Method.
    ''' </summary>
    <Category("Report Cell")> _
    <Description("The Report Styling Value Compare Method.")> _
    <DisplayName("Value Compare")> _
    Public Property ValueCompare() As Microsoft.VisualBasic.CompareMethod
        Get
            Return Me._Compare
        End Get
        Set(ByVal value As Microsoft.VisualBasic.CompareMethod)
            Me._Compare = value
        End Set
    End Property

    ''' <summary>
    ''' FlagEnumUIEditor edits this as a set of flags, so several rules can be combined in one
    ''' value. RefreshProperties.All makes the grid re-read every property after a change, so
    ''' entries that depend on the chosen rule are redrawn.
    ''' </summary>
    Private _When As MIROVAN.DataReportEngine.ReportValueRule.ValueRules
    ''' <summary>
    ''' The Report Styling Value Rule.
    ''' </summary>
    <Category("Report Cell")> _
    <DisplayName("Value Rule")> _
    <Description("The Report Styling Value Rule.")> _
    <Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <RefreshProperties(System.ComponentModel.RefreshProperties.All)> _
    Public Property ValueRule() As MIROVAN.DataReportEngine.ReportValueRule.ValueRules
        Get
            Return Me._When
        End Get
        Set(ByVal value As MIROVAN.DataReportEngine.ReportValueRule.ValueRules)
            Me._When = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as one raw string and not split here. For example "10,20,30" holds three values to
    ''' match.
    ''' </summary>
    Private _Values As String
    ''' <summary>
    ''' The Report Styling Values as a comma separated list of values to match in the Compare method.
    ''' </summary>
    <Category("Report Cell")> _
    <DisplayName("Values")> _
    <Description("The Report Styling Values as a comma separated list of values to match in the Compare method.")> _
    <Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property Values() As String
        Get
            Return Me._Values
        End Get
        Set(ByVal value As String)
            Me._Values = value
        End Set
    End Property

    ''' <summary>
    ''' Held as plain text, and nothing here records whether it is XQuery or Python.
    ''' </summary>
    Private _ValueQuery As System.String
    ''' <summary>
    ''' The Report Styling Value Query as either XQuery or Python.
    ''' </summary>
    <Category("Report Cell")> _
    <Description("The Report Styling Value Query as either XQuery or Python.")> _
    <DisplayName("Value Query")> _
    <Editor(GetType(ReportItemQueryEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property ValueQuery() As System.String
        Get
            Return Me._ValueQuery
        End Get
        Set(ByVal value As System.String)
            Me._ValueQuery = value
        End Set
    End Property

    ''' <summary>
    ''' ReportDataQueriesList supplies the names offered in the grid. Only the name is stored, not
    ''' the query itself.
    ''' </summary>
    Private _ValueName As System.String
    ''' <summary>
    ''' The Report Styling Value Name for the Shared Named Query.
    ''' </summary>
    <Category("Report Cell")> _
    <Description("The Report Styling Value Name for the Shared Named Query.")> _
    <DisplayName("Value Name")> _
    <TypeConverter(GetType(ReportDataQueriesList))> _
    Public Property ValueName() As System.String
        Get
            Return Me._ValueName
        End Get
        Set(ByVal value As System.String)
            Me._ValueName = value
        End Set
    End Property

    Public Function Compare(ByVal e As System.String) As Boolean

    End Function

    ''' <summary>
    ''' Hidden from the property grid and excluded from XML. Being read-only, XmlSerializer would
    ''' not write it in any case.
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property NameLength As Integer
        Get

        End Get
    End Property

    ''' <summary>
    ''' Returns the string representation of the value styling.
    ''' </summary>
    Public Overrides Function ToString() As String

    End Function

End Class

''' <summary>
''' The Report Data Table Cell Value Styling Editor.
''' </summary>
Public Class ReportDataTableCellValueStylingEditor
    Inherits UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

    End Function

    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

    End Function

End Class

''' <summary>
''' A list of Report Data Table Cell Value Stylings.
''' </summary>
<System.Serializable(), System.Xml.Serialization.XmlRootAttribute("ReportDataTableCellValueStylings"), System.Xml.Serialization.XmlType(TypeName:="ReportDataTableCellValueStylings")> _
Public Class ReportDataTableCellValueStylings
    Inherits MIROVAN.DataReportEngine.EngineCollectionBase(Of ReportDataTableCellValueStyling)

End Class

End Namespace
