Imports System
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports System.Data
Imports System.Drawing.Design
Imports System.Web.UI.WebControls

Namespace DataReportEngine
    ''' <summary>
    ''' The ReportTableColumnHeaderPropertiesConverter Class.
    ''' </summary>
    Public Class ReportTableColumnHeaderPropertiesConverter
        Inherits ReportBasePropertiesConverter

        Public Overloads Overrides Function CanConvertFrom(ByVal e As ITypeDescriptorContext, ByVal p As Type) As Boolean
            Return True
        End Function

        Public Overloads Overrides Function CanConvertTo(ByVal e As ITypeDescriptorContext, ByVal p As Type) As Boolean
            Return True
        End Function

        Public Overloads Overrides Function ConvertFrom(ByVal e As ITypeDescriptorContext, ByVal p As System.Globalization.CultureInfo, ByVal s As Object) As Object
            Return Nothing
        End Function
        Public Overloads Overrides Function ConvertTo(ByVal e As ITypeDescriptorContext, ByVal p As System.Globalization.CultureInfo, ByVal s As Object, ByVal x As Type) As Object
            Return Nothing
        End Function
    End Class

    ''' <summary>
    ''' The ReportTableColumnHeaderEditor Class.
    ''' </summary>
    Public Class ReportTableColumnHeaderEditor
        Inherits UITypeEditor

        Public Overrides Function GetEditStyle(ByVal e As ITypeDescriptorContext) As UITypeEditorEditStyle
            Return Nothing
        End Function

        Public Overrides Function EditValue(ByVal e As ITypeDescriptorContext, ByVal p As System.IServiceProvider, ByVal s As Object) As Object
            Return Nothing
        End Function
    End Class

    ''' <summary>
    ''' The ReportTableColumnImage Class.
    ''' </summary>
    <Serializable()>
    Public Class ReportTableColumnImage
        Inherits ReportImaging

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The Report Image Column Name.
        ''' </summary>
        <Browsable(False)>
        Public Property ColumnName() As String

        ''' <summary>
        ''' The Report Table Name.
        ''' </summary>
        <Browsable(False)>
        Public Property TableName() As String

        ''' <summary>
        ''' The Report Table Column Image Row Index.
        ''' </summary>
        <XmlIgnore()>
        <Browsable(False)>
        Protected Friend Property RowIndex As Integer

        ''' <summary>
        ''' The Report Table Column Image Data Row.
        ''' </summary>
        <XmlIgnore()>
        <Browsable(False)>
        Protected Friend Property DataRow As System.Data.DataRow

        ''' <summary>
        ''' The Report Image Column By Index Value.
        ''' </summary>
        <Browsable(False)>
        <XmlIgnore()>
        Protected Friend Property FieldContent() As String

        ''' <summary>
        ''' The Report Table Column Image Position as Left or Right of the Text.
        ''' </summary>
        <Description("The Report Data Table Column Image Position as Left or Right of the Text.")>
        <Category("Report Output")>
        <DisplayName("Image Position")>
        Public Property Position() As OutputPositions

        ''' <summary>
        ''' The Context of the Query for the Report Table Column Image.
        ''' </summary>
        <Description("The Context of the Query for the Report Table Column Image.")>
        <Category("Report Image")>
        <DisplayName("Query Context")>
        Public Property QueryContext() As ReportDataTabling.ReportDataTableContexts

        ''' <summary>
        ''' The Name of the Query Container Context of the Report Table Column Image for a Query.
        ''' </summary>
        <Description("The Name of the Query Container Context of the Report Table Column Image for a Query.")>
        <Category("Report Image")>
        <DisplayName("Query Container")>
        <Editor(GetType(ReportDataColumnQueryContextEditor), GetType(UITypeEditor))>
        Public Property QueryContainer() As String

        ''' <summary>
        ''' The Context of the Rule for the Report Table Column Image.
        ''' </summary>
        <Description("The Context of the Rule for the Report Table Column Image.")>
        <Category("Report Condition")>
        <DisplayName("Rule Context")>
        Public Property RuleContext() As ReportDataTabling.ReportDataTableContexts

        ''' <summary>
        ''' The Name of the Rule Container Context of the Report Table Column Image for a Query.
        ''' </summary>
        <Description("The Name of the Rule Container Context of the Report Table Column Image for a Query.")>
        <Category("Report Condition")>
        <DisplayName("Rule Container")>
        <Editor(GetType(ReportDataColumnRuleContextEditor), GetType(UITypeEditor))>
        Public Property RuleContainer() As String

        ''' <summary>
        ''' The Report Table Column Image Context.
        ''' </summary>
        Public Overloads Function GetRuleContext() As Saxon.Api.XdmNode
            Return Nothing
        End Function

        ''' <summary>
        ''' The Report Table Column Content Context.
        ''' </summary>
        Public Overloads Function GetQueryContext() As Saxon.Api.XdmNode
            Return Nothing
        End Function

        ''' <summary>
        ''' Transform this image's Rule expression to Boolean value.
        ''' </summary>
        Public Overrides Function RuleToBoolean() As Boolean
            Return True
        End Function
    End Class

    ''' <summary>
    ''' The ReportTableColumnImages Class.
    ''' </summary>
    <Serializable()>
    <XmlRoot("ReportTableColumnImages")>
    <XmlType("ReportTableColumnImages")>
    Public Class ReportTableColumnImages
        Inherits EngineCollectionBase(Of ReportTableColumnImage)

    End Class

    ''' <summary>
    ''' The ReportTableColumnStyling Class.
    ''' </summary>
    <Serializable()>
    <XmlRoot("ReportTableColumnStyling")>
    <XmlType("ReportTableColumnStyling")>
    Public Class ReportTableColumnStyling
        Inherits ReportTableCellStyling

        Public Sub New()
        End Sub

        Public Sub New(ByVal n As String, ByVal s As Single, ByVal fr As FontStyle)
        End Sub

        ''' <summary>
        ''' The Report Table Column Images.
        ''' </summary>
        <Category("Report Imaging")>
        <Description("The Report Table Column Images.")>
        <DisplayName("Images")>
        <Title("Report Images")>
        Public Property Images() As ReportTableCellImages

        Public Overrides Sub SetReport(ByVal r As Report)

        End Sub

        Public Overrides Sub SetParent(ByVal p As ReportBase)

        End Sub

        Public Overrides Sub SetNamespace(ByVal n As String)

        End Sub

        Public Overloads Overrides Sub SetItem(ByVal r As Report, ByVal p As ReportBase)

        End Sub

        Public Overloads Overrides Sub SetItem(ByVal r As Report, ByVal p As ReportBase, ByVal oset As Object)

        End Sub
    End Class

    ''' <summary>
    ''' The ReportTableColumnTotal Class.
    ''' </summary>
    <Serializable()>
    <TypeConverter(GetType(ReportTableColumnTotalPropertiesConverter))>
    Public Class ReportTableColumnTotal
        Inherits ReportTableColumnStyling

        Public Sub New()
        End Sub

        Public Sub New(ByVal n As String, ByVal s As Single, ByVal fr As FontStyle)
            MyBase.New(n, s, fr)
        End Sub

    End Class

    ''' <summary>
    ''' The ReportTableColumnTotalPropertiesConverter Class.
    ''' </summary>
    Public Class ReportTableColumnTotalPropertiesConverter
        Inherits ReportBasePropertiesConverter

        Public Overloads Overrides Function CanConvertFrom(ByVal e As ITypeDescriptorContext, ByVal p As Type) As Boolean
            Return True
        End Function

        Public Overloads Overrides Function CanConvertTo(ByVal e As ITypeDescriptorContext, ByVal p As Type) As Boolean
            Return True
        End Function

        Public Overloads Overrides Function ConvertFrom(ByVal e As ITypeDescriptorContext, ByVal p As System.Globalization.CultureInfo, ByVal s As Object) As Object
            Return Nothing
        End Function
        Public Overloads Overrides Function ConvertTo(ByVal e As ITypeDescriptorContext, ByVal p As System.Globalization.CultureInfo, ByVal s As Object, ByVal x As Type) As Object
            Return Nothing
        End Function
    End Class

    ''' <summary>
    ''' The ReportTableColumnTotalEditor Class.
    ''' </summary>
    Public Class ReportTableColumnTotalEditor
        Inherits UITypeEditor

        Public Overloads Overrides Function GetEditStyle(ByVal e As ITypeDescriptorContext) As UITypeEditorEditStyle
            Return Nothing
        End Function

        Public Overloads Overrides Function EditValue(ByVal e As ITypeDescriptorContext, ByVal p As IServiceProvider, ByVal s As Object) As Object
            Return Nothing
        End Function
    End Class

    ''' <summary>
    ''' The ReportTableItemStyle Class.
    ''' </summary>
    <Serializable()>
    <TypeConverter(GetType(ReportTableItemStylePropertiesConverter))>
    <Editor(GetType(ReportBaseEditor), GetType(UITypeEditor))>
    Public Class ReportTableItemStyle
        Inherits ReportBaseStyling

        Public Sub New()
        End Sub

        Public Sub New(ByVal n As String, ByVal s As Single, ByVal fr As FontStyle)
        End Sub

        ''' <summary>
        ''' The Report Item Size.
        ''' </summary>
        <Description("The Report Item Size.")>
        <Category("Report Style")>
        <DisplayName("Size")>
        Public Property Size() As ReportItemSize

        ''' <summary>
        ''' The Report Text Wrap.
        ''' </summary>
        <Description("The Report Text Wrap.")>
        <Category("Report Style")>
        <DisplayName("Wrap")>
        Public Property Wrap As Boolean

        ''' <summary>
        ''' The Report Border Style.
        ''' </summary>
        <Description("The Report Border Style.")>
        <Category("Report Style")>
        <DisplayName("Border")>
        Public Property Border() As ReportBorder

        ''' <summary>
        ''' The Report Horizontal Align.
        ''' </summary>
        <Description("The Report Horizontal Align.")>
        <Category("Report Style")>
        <DisplayName("Horizontal Align")>
        Public Property HorizontalAlign() As System.Web.UI.WebControls.HorizontalAlign

        ''' <summary>
        ''' The Report Vertical Align.
        ''' </summary>
        <Category("Report Style")>
        <DisplayName("Vertical Align")>
        <Description("The Report Vertical Align.")>
        Public Property VerticalAlign() As System.Web.UI.WebControls.VerticalAlign

    End Class

    ''' <summary>
    ''' The ReportTableItemStylePropertiesConverter Class.
    ''' </summary>
    Public Class ReportTableItemStylePropertiesConverter
        Inherits ReportBasePropertiesConverter

        Public Overloads Overrides Function CanConvertFrom(ByVal e As ITypeDescriptorContext, ByVal p As Type) As Boolean
            Return True
        End Function

        Public Overloads Overrides Function CanConvertTo(ByVal e As ITypeDescriptorContext, ByVal p As Type) As Boolean
            Return True
        End Function

        Public Overloads Overrides Function ConvertTo(ByVal e As ITypeDescriptorContext, ByVal p As System.Globalization.CultureInfo, ByVal s As Object, ByVal x As Type) As Object
            Return Nothing
        End Function

    End Class

End Namespace
