' Defines a report item type that can be serialized by the runtime and as XML, and that a designer
' property grid edits through ReportDataTreeEditor. It adds two settings, PageBreak and TOC, both
' grouped under Report Output. It also overrides the owner and parent wiring inherited from
' ReportDataTreeing with empty bodies.
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DataReportEngine
''' <summary>
''' XmlType and XmlRoot pin both the type name and the root element name to ReportDataTree, so
''' XmlSerializer reads and writes instances under that name.
''' </summary>
<System.Serializable()> _
<XmlType(TypeName:="ReportDataTree")> _
<XmlRoot("ReportDataTree")> _
<Editor(GetType(ReportDataTreeEditor), GetType(UITypeEditor))> _
Public Class ReportDataTree
    Inherits ReportDataTreeing

    Private _pageBreak As ReportPageBreak
    Private _toc As ReportTOCItem

    ''' <summary>
    '''  Gets or sets the Report Table Page Break option.
    ''' </summary>
    <Description("The Report Table Page Break option for PDF Outputs.")> _
    <DisplayName("Page Break")> _
    <Category("Report Output")> _
    Public Property PageBreak As ReportPageBreak
        Get
            Return Nothing
        End Get
        Set(ByVal value As ReportPageBreak)
        End Set
    End Property
    ''' <summary>
    ''' Create a Report Table of Contents Item for this item.
    ''' </summary>
    <Category("Report Output")> _
    <DisplayName("TOC")> _
    <Description("Includes the Report Item in the Report Table of Contents.")> _
    <Editor(GetType(ReportTOCItemEditor), GetType(UITypeEditor))> _
    Public Property TOC As ReportTOCItem
        Get
            Return Nothing
        End Get
        Set(ByVal value As ReportTOCItem)
        End Set
    End Property

    Public Overrides Sub SetReport(ByVal Owner As Report)
    End Sub
    Public Overrides Sub SetParent(ByVal Parent As ReportBase)
    End Sub
    Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)
    End Sub
    Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)
    End Sub

End Class
End Namespace
