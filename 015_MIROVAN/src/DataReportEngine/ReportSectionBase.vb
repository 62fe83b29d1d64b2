Imports System.Xml.Serialization
Imports System.ComponentModel
Imports Microsoft.VisualBasic
Imports System.Drawing.Design
Imports MIROVAN.ContentConvertor.PrintDocument

Namespace DataReportEngine

    ''' <summary>
    ''' A Class that inherits from the ReportContainer Class, for defining Report PDF Section Attributes.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable(), _
    XmlRoot("ReportSectionBase"), _
    XmlType("ReportSectionBase")> Public Class ReportSectionBase
        Inherits ReportContainer

        ''' <summary>
        ''' A Public Enumerator to list and specify the Report Date Values.
        ''' </summary>
        ''' <remarks>
        ''' The available options include the following:
        ''' <list type="bullet">
        ''' <item>The Current Date, which is the same as the Print or Processing Date;</item>
        ''' <item>The Report Date, which is the same as the Defined Date Variable.</item>
        ''' </list>
        ''' </remarks>
        Public Enum ReportDateValues
            ''' <summary>
            ''' The Current Date, which is the same as the Print or Processing Date.
            ''' </summary>
            ''' <remarks></remarks>
            Current_Date
            ''' <summary>
            ''' The Report Date, which is the same as the Defined Date Variable.
            ''' </summary>
            ''' <remarks></remarks>
            Report_Date
        End Enum

        ''' <summary>
        ''' Name is declared here but the section's properties never read or write it.
        ''' </summary>
        Private _Name As String

        ''' <summary>
        ''' The Header of the Report PDF Section.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>The default value is Nothing.</remarks>
        <Category("Report PDF Section"), _
        Description("The Header of the Report PDF Section."), _
        DisplayName("Header")> Public Property Header As ReportHeader

        ''' <summary>
        ''' The Footer of the Report PDF Section.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>The default value is Nothing.</remarks>
        <Category("Report PDF Section"), _
        Description("The Footer of the Report PDF Section."), _
        DisplayName("Footer")> Public Property Footer As ReportFooter

        ''' <summary>
        ''' Placement of the Page Number.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>The default value of the Placement of the Page Number is Footer (the bottom).</remarks>
        <DefaultValue(TextPlacement.Footer), _
        Description("Placement of the Page Number."), _
        Category("Report PDF Section"), _
        DisplayName("Page Number Placement")> Public Property PageNumberPlacement As TextPlacement

        ''' <summary>
        ''' Alignment of the Page Number.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>The default value of the Alignment of the Page Number is Right.</remarks>
        <DefaultValue(TextAlignment.Right), _
        Description("Alignment of the Page Number."), _
        Category("Report PDF Section"), _
        DisplayName("Page Number Alignment")> Public Property PageNumberAlignment As TextAlignment

        ''' <summary>
        ''' Format of the Page Number.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <TypeConverter(GetType(MIROVAN.ContentConvertor.PDFPageNumberFormatsList)), _
        Description("Format of the Page Number."), _
        Category("Report PDF Section"), _
        DisplayName("Page Number Format")> Public Property PageNumberFormat As String

        ''' <summary>
        ''' Format of the Report Section Date.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>The default value of the Report Section Date Format is General.</remarks>
        <DefaultValue(DateFormat.GeneralDate), _
        DisplayName("Date Format"), _
        Category("Report PDF Section"), _
        Description("Format of the Report Section Date.")> Public Property DateFormat As DateFormat

        ''' <summary>
        ''' Placement of the print date.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>The default value of the Placement of the print date is Footer (the bottom).</remarks>
        <DefaultValue(TextPlacement.Footer), _
        DisplayName("Date Placing"), _
        Category("Report PDF Section"), _
        Description("Placement of the print date.")> Public Property DatePlacement As TextPlacement

        ''' <summary>
        ''' Alignment of the Report Section Date.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>The default value of the Alignment of the Report Section Date is Left.</remarks>
        <DefaultValue(TextAlignment.Left), _
        DisplayName("Date Alignment"), _
        Category("Report PDF Section"), _
        Description("Alignment of the Report Section Date.")> Public Property DateAlignment As TextAlignment

        ''' <summary>
        ''' The Value of the Print Date.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>
        ''' The options include as follows:
        ''' <list type="bullet">
        ''' <item>The Current Date, which is the same as the Print or Processing Date;</item>
        ''' <item>The Report Date, which is the same as the Defined Date Variable.</item>
        ''' </list>
        ''' </remarks>
        <Category("Report PDF Section"), _
        DisplayName("Date Value"), _
        Description("The Value of the Print Date.")> Public Property DateValue As ReportDateValues

        ''' <summary>
        ''' Enables Intelligent Shrinking for resizing the Report Section Content.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>The Report Section Content may be Automatically re-sized using Intelligent Shrinking.</remarks>
        <Category("Report PDF Section"), _
        Description("Enables Intelligent Shrinking for resizing the Report Section Content."), _
        DisplayName("Intelligent Shrinking")> Public Property IntelligentShrinking As Boolean = True

        ''' <summary>
        ''' Enables or Disables the Zoom Factor for the PDF Report Section.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>The Report Section Zooming Factor is set by Defaults.</remarks>
        <Category("Report PDF Section"), _
        Description("Enables or Disables the Zoom Factor for the PDF Report Section."), _
        DisplayName("Enable Zoom")> Public Property EnableZoom As Boolean = True

        ''' <summary>
        ''' The Zoom Factor for the PDF Report Section.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>The default value of the Zoom Factor is 1.</remarks>
        <Description("The Zoom Factor for the PDF Report Section."), _
        DisplayName("Zoom Factor"), _
        Category("Report PDF Section")> Public Property ZoomFactor As Double

        ''' <summary>
        ''' Sets the Collection for the Report Section.
        ''' </summary>
        ''' <param name="Owner">The Report for the Report Section.</param>
        ''' <remarks></remarks>
        Public Overrides Sub SetReport(Owner As Report)
            ' Adds nothing to the base behaviour. Any section-specific step belongs around this
            ' call, and the base call has to stay so the shared report wiring still runs.
            MyBase.SetReport(Owner)
        End Sub

        ''' <summary>
        ''' Sets the Parent for the Report Section.
        ''' </summary>
        ''' <param name="Parent">The Parent for the Report Section.</param>
        ''' <remarks></remarks>
        Public Overrides Sub SetParent(Parent As ReportBase)
            ' The parent is recorded only by the base. Keep this call so sections stay linked into
            ' the report tree like any other container.
            MyBase.SetParent(Parent)
        End Sub

        ''' <summary>
        ''' Sets the Item for the Report Section.
        ''' </summary>
        ''' <param name="Owner">The Report for the Report Section.</param>
        ''' <param name="Parent">The Parent for the Report Section.</param>
        ''' <remarks></remarks>
        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase)
            ' This forwards both the report and the parent in one step. Replacing it with separate
            ' SetReport and SetParent calls would bypass whatever ordering the base applies
            ' between them.
            MyBase.SetItem(Owner, Parent)
        End Sub

    End Class

End Namespace
