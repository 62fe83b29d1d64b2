' A serializable calendar report item that adds a PDF page-break option and a table-of-contents
' option on top of ReportCalendaring, shown in a property grid under Report Output. Both options
' are plain fields that their properties read and write without checks, and the overridden report,
' parent and item hooks take their arguments but store nothing.
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design


Namespace DataReportEngine

    <Serializable()>
    Public Class ReportCalendar

        Inherits ReportCalendaring

        ''' <summary>
        ''' Backing field for PageBreak, written within this class only through that property's
        ''' setter.
        ''' </summary>
        Private Page_Break As ReportPageBreak

        Private ReportTOC As ReportTOCItem

        Public Sub New()

        End Sub

        <DisplayName("Page Break")>
        <Description("The Report Table Page Break option for PDF Outputs.")>
        <Category("Report Output")>
        Public Property PageBreak As ReportPageBreak
            Get
                Return Page_Break
            End Get
            Set(value As ReportPageBreak)
                Page_Break = value
            End Set
        End Property

        ''' <summary>
        ''' The Editor attribute makes the property grid use ReportTOCItemEditor for this value
        ''' instead of the type's default editor.
        ''' </summary>
        <DisplayName("TOC")>
        <Description("Includes the Report Item in the Report Table of Contents.")>
        <Category("Report Output")>
        <Editor(GetType(ReportTOCItemEditor), GetType(UITypeEditor))>
        Public Property TOC As ReportTOCItem
            Get
                Return ReportTOC
            End Get
            Set(value As ReportTOCItem)
                ReportTOC = value
            End Set
        End Property

        ''' <summary>
        ''' Owner is ignored here, so attaching this item to a report changes none of its state.
        ''' </summary>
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
