Imports System.ComponentModel

Namespace DataReportEngine

    ''' <summary>
    ''' Embedded Sub Report.
    ''' </summary>
    <Serializable()>
    Public Class ReportSubReport
        Inherits ReportSubReporting

        Private _pageBreak As ReportPageBreak = Nothing

        Private _toc As ReportTOCItem = Nothing

        ''' <summary>
        ''' The Sub Report Page Break option for PDF Outputs.
        ''' </summary>
        <Category("Report Output")>
        <DisplayName("Page Break")>
        <Description("The Sub Report Page Break option for PDF Outputs.")>
        Public Property PageBreak As ReportPageBreak
            Get
                Return Nothing
            End Get
            Set(value As ReportPageBreak)

            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the Report Item TOC within the Report.
        ''' </summary>
        ''' <remarks>Top Element cannot occur within the TOC Collection.</remarks>
        <Description("Includes the Report Item in the Report Table of Contents.")>
        <Editor(GetType(ReportTOCItemEditor), GetType(System.Drawing.Design.UITypeEditor))>
        <DisplayName("TOC")>
        <Category("Report Output")>
        Public Overloads Property TOC() As ReportTOCItem
            Get
                ' This property is declared Overloads, not Overrides, so it hides the base member
                ' with the same signature instead of overriding it. Code holding a
                ' ReportSubReporting reference reaches the base TOC, not this one.
                Return Nothing
            End Get
            Set(ByVal value As ReportTOCItem)

            End Set
        End Property

        ''' <summary>
        ''' Sets the main Report Item to a Child Item.
        ''' </summary>
        Public Overrides Sub SetReport(ByVal Owner As Report)
            MyBase.SetReport(Owner)

        End Sub

        ''' <summary>
        ''' Sets the Report Item to a Child of the Parent Item.
        ''' </summary>
        Public Overrides Sub SetParent(ByVal Parent As ReportBase)
            MyBase.SetParent(Parent)

        End Sub

        ''' <summary>
        ''' Sets the parts of a Child Item.
        ''' </summary>
        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase)


        End Sub

        ''' <summary>
        ''' Sets the parts of a Child Item.
        ''' </summary>
        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)

        End Sub

    End Class

End Namespace
