Imports System.Xml.Serialization 
Imports System.ComponentModel
Imports MIROVAN.DataReportEngine

Namespace DataReportEngine
''' <summary>
''' The Class for the Report Chart.
''' </summary>
<Serializable()> _
<XmlType("ReportChart")> _
<XmlRoot("ReportChart")> _
Public Class ReportChart
  Inherits ReportCharting

  ''' <summary>
  ''' Declares the PageBreak field for the ReportChart object.
  ''' </summary>
  Dim myPageBreak As ReportPageBreak
  ''' <summary>
  ''' Gets or sets the PageBreak property for the ReportChart object.
  ''' </summary>
  <Category("Report Output")> _
  <Description("The Report Chart Page Break option for PDF Outputs.")> _
  <DisplayName("Page Break")> _
  Public Property PageBreak As ReportPageBreak
    Get
      ' Returns the stored option as it is. This is Nothing until a page break is set, so PDF
      ' output code must allow for no page break object.
      Return Me.myPageBreak
    End Get
    Set(value As ReportPageBreak)
      ' Stored without validation; Nothing is accepted.
      Me.myPageBreak = value
    End Set
  End Property

  ''' <summary>
  ''' Declares the TOC field for the ReportChart object.
  ''' </summary>
  Dim myTOCItem As ReportTOCItem
  ''' <summary>
  ''' Gets or sets the TOC property for the ReportChart object.
  ''' </summary>
  <Category("Report Output")> _
  <Description("Includes the Report Item in the Report Table of Contents.")> _
  <Editor(GetType(ReportTOCItemEditor), GetType(Drawing.Design.UITypeEditor))> _
  <DisplayName("TOC")> _
  Public Property TOC As ReportTOCItem
    Get
      ' The property grid edits this value through ReportTOCItemEditor. Nothing is returned until
      ' a TOC item is set.
      Return Me.myTOCItem
    End Get
    Set(value As ReportTOCItem)
      Me.myTOCItem = value
    End Set
  End Property

  ''' <summary>
  ''' Sets the Report for the ReportChart object to the Specified Report.
  ''' </summary>
  ''' <param name="myReport">The Report to own this Report Item.</param>
  Public Overrides Sub SetReport(ByVal myReport As Report)
    ' Only delegates. ReportCharting.SetReport in turn passes straight to ReportChartingBase, so
    ' any work is done there.
    MyBase.SetReport(myReport)

  End Sub

  ''' <summary>
  ''' Sets the parent base for the ReportChart object to the Specified Base.
  ''' </summary>
  ''' <param name="myBase">The Base to be set as the parent.</param>
  Public Overrides Sub SetParent(ByVal [myBase] As ReportBase)
    ' Only delegates, through ReportCharting, to ReportChartingBase.SetParent.
    MyBase.SetParent([myBase])

  End Sub

  ''' <summary>
  ''' Sets the ReportChart to the Specified ReportItem in a ReportBase.
  ''' </summary>
  ''' <param name="myReport">The Report to Set as this Report Item.</param>
  ''' <param name="myBase">The Report Item as a Report Base.</param>
  Public Overrides Sub SetItem(ByVal myReport As Report, ByVal [myBase] As ReportBase)

  End Sub

  ''' <summary>
  ''' Sets the ReportChart to the Specified ReportItem in a ReportBase.
  ''' </summary>
  ''' <param name="myReport">The Report to Set as this Report Item.</param>
  ''' <param name="myBase">The Report Item as a Report Base.</param>
  ''' <param name="myData">The Report Item as a Data Object.</param>
  Public Overrides Sub SetItem(ByVal myReport As Report, ByVal [myBase] As ReportBase, ByVal myData As [Object])

  End Sub

End Class
End Namespace
