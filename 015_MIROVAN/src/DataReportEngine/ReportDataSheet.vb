Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design
Imports MIROVAN.DataReportEngine.HTML


Namespace DataReportEngine

    ''' <summary>
    ''' Report Data Sheet Output the Data Sheet Items
    ''' </summary>

    <Serializable()> _
    Public Class ReportDataSheet
        Inherits ReportDataSheeting

        ''' <summary>
        ''' XmlSerializer and the property grid need a public parameterless constructor to create
        ''' the sheet. PageBreak and TOC have no initializer, so both stay Nothing until they are
        ''' read from the report or set in the grid.
        ''' </summary>
        Public Sub New()

        End Sub

#Region "Public Object Propeties"


        '-----------------------------------------------------------------------
        ' Report Data Sheet Properties
        '-----------------------------------------------------------------------

#Region "Report Data Sheet Properties"


        ''' <summary>
        ''' The Report Table Page Break Output
        ''' </summary>
        ''' <value>Type ReportPageBreak</value>
        ''' <returns>Object Property ReportPageBreak</returns>
        ''' <remarks>This property is NOT used in the HTML Output</remarks>

        <System.ComponentModel.Category("Report Output")> _
        <System.ComponentModel.Description("The Data Sheet Page Break option for PDF Outputs.")> _
        <System.ComponentModel.DisplayName("Page Break")> _
        Public Property PageBreak() As ReportPageBreak

        ''' <summary>
        ''' The Report Table of Content Item in the List
        ''' </summary>
        ''' <value>Type ReportTOCItem</value>
        ''' <returns>Object Property ReportTOCItem</returns>
        ''' <remarks>This property is used in both the HTML and PDF Outputs</remarks>

        <System.ComponentModel.DisplayName("TOC")> _
        <System.ComponentModel.Category("Report Output")> _
        <System.ComponentModel.Description("Includes the Report Item in the Report Table of Contents.")> _
        <System.ComponentModel.Editor(GetType(ReportTOCItemEditor), GetType(System.Drawing.Design.UITypeEditor))>
        Public Property TOC() As ReportTOCItem

#End Region


#End Region


        '-----------------------------------------------------------------------
        ' Report Item Methods
        '-----------------------------------------------------------------------

#Region "Report Item Methods"

        ''' <summary>
        ''' Sets the Report Object for the Expression Report
        ''' </summary>
        ''' <param name="e">Report Object</param>

        Public Overrides Sub SetReport(Owner As Report)

            ' Only forwards to ReportDataSheeting. This class adds nothing to report assignment,
            ' so changes to how the report is attached belong in the base classes.
            MyBase.SetReport(Owner)

        End Sub

        ''' <summary>
        ''' Sets the Parent Object for the Expression Report
        ''' </summary>
        ''' <param name="e">Parent Object</param>

        Public Overrides Sub SetParent(Parent As ReportBase)

            ' Parent handling is left entirely to the base class; nothing extra happens at this
            ' level.
            MyBase.SetParent(Parent)

        End Sub

        ''' <summary>
        ''' Sets the Report Object and Parent Object for the Report Items or Collection Objects
        ''' </summary>
        ''' <param name="e">The Report Object</param>
        ''' <param name="p">The Parent Object for the Report Item</param>
        ''' <remarks>This Method is usually called from the parent Object</remarks>

        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase)

            ' Both SetItem overloads pass their arguments on unchanged. A parent calling either
            ' one reaches ReportDataSheeting.SetItem, which forwards again to ReportBaseTable.
            MyBase.SetItem(Owner, Parent)

        End Sub


        ''' <summary>
        ''' Sets the Report Object and Parent Object for the Report Items or Collection Objects
        ''' </summary>
        ''' <param name="e">The Report Object</param>
        ''' <param name="p">The Parent Object for the Report Item</param>
        ''' <param name="s">The Report Item or Collection Item</param>
        ''' <remarks>This Method is usually called from the parent Object</remarks>

        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase, contextItem As Object)

            ' s is passed through as given with no type check here, so any object the base accepts
            ' is accepted.
            MyBase.SetItem(Owner, Parent, contextItem)

        End Sub

#End Region


    End Class

End Namespace
