' Extends the paragraph base with an optional PDF page break and an optional table-of-contents
' entry. Both start as Nothing and stay that way until a caller or deserialization assigns them.
' The SetReport, SetParent and both SetItem overrides only forward to ReportParagraphing, so
' attaching a paragraph to its report and parent follows the base logic unchanged.
' ReportParagraphPropertiesConverter answers True to every conversion query and delegates the
' conversion itself.
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports MIROVAN.ExprEvalEngine


Namespace DataReportEngine
<Serializable()> _
<XmlRoot("ReportParagraph")> _
<XmlType(TypeName:="ReportParagraph")> _
Public Class ReportParagraph
    Inherits ReportParagraphing
    ''' <summary>
    ''' The parameterless constructor is needed by XmlSerializer to rebuild paragraphs from XML.
    ''' </summary>
    Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Passes the initial text to ReportParagraphing. This class's own fields stay Nothing.
    ''' </summary>
    Sub New(ByVal value As String)
        MyBase.New(value)
    End Sub

#Region "Class Property Declarations"
    Private mvarPageBreak As ReportPageBreak
    Private mvarReportTOCItem As ReportTOCItem
#End Region

    ''' <summary>
    ''' Nothing means the paragraph carries no page-break setting, so callers must test for Nothing
    ''' before calling ToOutput.
    ''' </summary>
    <Category("Report Output"), Description("The Report Paragraph Page Break option for PDF Outputs."), DisplayName("Page Break")> _
    Public Overloads Property PageBreak() As ReportPageBreak
        Get
            Return Me.mvarPageBreak
        End Get
        Set(ByVal value As ReportPageBreak)
            Me.mvarPageBreak = value
        End Set
    End Property
    ''' <summary>
    ''' ReportTOCItemEditor edits this value in the grid. A value of Nothing leaves the paragraph
    ''' out of the table of contents.
    ''' </summary>
    <Category("Report Output"), Description("Includes the Report Item in the Report Table of Contents."), DisplayName("TOC"), _
    Editor(GetType(ReportTOCItemEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property TOC() As ReportTOCItem
        Get
            Return Me.mvarReportTOCItem
        End Get
        Set(ByVal value As ReportTOCItem)
            Me.mvarReportTOCItem = value
        End Set
    End Property
    ''' <summary>
    ''' These four overrides add nothing to the base behaviour, but they give a place to handle the
    ''' PageBreak and TOC children if those ever need the report or parent references.
    ''' </summary>
    Public Overloads Overrides Sub SetReport(ByVal value As Report)
        MyBase.SetReport(value)
    End Sub
    Public Overloads Overrides Sub SetParent(ByVal value As ReportBase)
        MyBase.SetParent(value)
    End Sub
    Public Overloads Overrides Sub SetItem(ByVal rpt As Report, ByVal parent As ReportBase)
        MyBase.SetItem(rpt, parent)
    End Sub
    ''' <summary>
    ''' The extra object argument is passed through untouched. How it is used depends on the base
    ''' implementation.
    ''' </summary>
    Public Overloads Overrides Sub SetItem(ByVal rpt As Report, ByVal parent As ReportBase, ByVal [object] As Object)
        MyBase.SetItem(rpt, parent, [object])
    End Sub
End Class
''' <summary>
''' The same pattern as the page-break converter: every type is accepted, and
''' ReportBasePropertiesConverter performs the conversion.
''' </summary>
Public Class ReportParagraphPropertiesConverter
    Inherits ReportBasePropertiesConverter

    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        Return True
    End Function
    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        Return True
    End Function
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Return MyBase.ConvertFrom(context, culture, value)
    End Function
    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function

End Class
End Namespace
