Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design
Imports System.Drawing.Design

#Region "   Pivot Table Report"

Namespace DataReportEngine

    ''' <summary>
    ''' The Report Pivot Table Object Class which Implements the Report Table Class, used to create 
    ''' table reports identical to MS Excel Pivot Tables, with different summary fields in GROUP, 
    ''' DETAIL and SUMMARY. This Class is used in a Report Section
    ''' </summary>
    <Serializable()> <XmlRoot("ReportDataPivotTable")> <XmlType(TypeName:="ReportDataPivotTable")> Public Class ReportDataPivotTable
        Inherits ReportDataPivotTabling


#Disable Warning BC42301 ' XML comment block is not well-formed.

        ''' <summary>
        ''' Saved under the element name ReportDataPivotTable. The page break setting is described
        ''' in the grid as applying to PDF outputs. Because the class is Serializable, this field
        ''' and m_TOC also take part in binary serialization, so renaming either changes that
        ''' format.
        ''' </summary>
        Private m_PageBreak As ReportPageBreak
        ''' <summary>
        ''' Decides whether this table appears in the report's table of contents. It is edited
        ''' through ReportTOCItemEditor instead of the default grid editor, so the grid shows the
        ''' TOC entry through that editor's dialog.
        ''' </summary>
        Private m_TOC As ReportTOCItem

        ''' <summary>
        ''' The Report Pivot Table Object Constructor
        ''' </summary>
        Public Sub New()
            ' The ReportDataPivotTabling constructor runs before anything this class sets up.
            ' Everything the base initialises is already in place for the page break and TOC
            ' settings that follow.
            MyBase.New()

        End Sub

        ''' <summary>
        ''' Enable Page break of Report Section Group Table 
        ''' </summary>
        <Category("Report Output")>
        <DisplayName("Page Break")>
        <Description("The Report Table Page Break option for PDF Outputs.")>
        Public Property PageBreak As ReportPageBreak
            Get
                Return Nothing
            End Get
            Set(value As ReportPageBreak)

            End Set
        End Property

        ''' <summary>
        ''' Get or Set Report Item Table of Contents
        ''' </summary>
        <Category("Report Output")>
        <DisplayName("TOC")>
        <Description("Includes the Report Item in the Report Table of Contents.")>
        <Editor(GetType(ReportTOCItemEditor), GetType(UITypeEditor))>
        Public Property TOC As ReportTOCItem
            Get
                Return Nothing
            End Get
            Set(value As ReportTOCItem)

            End Set
        End Property
#Enable Warning BC42301 ' XML comment block is not well-formed.

        ''' <summary>
        ''' Sets the Parent Report for the Report Item and all of it's sub-items
        ''' </summary>
        ''' <param name="Owner">The Parent Report</param>
        ''' <remarks>Because of the linear, recusive nature of the structure we can set all of the parent report 
        ''' references of an entire report by simply setting the root report reference.</remarks>
        Public Overrides Sub SetReport(Owner As Report)
            MyBase.SetReport(Owner)
        End Sub

        ''' <summary>
        ''' Override of Set Parent Reporting Object for setting the Parent of the Class
        ''' </summary>
        ''' <param name="Parent">The Reporting Base Object</param>
        Public Overrides Sub SetParent(Parent As ReportBase)
            MyBase.SetParent(Parent)
        End Sub

        ''' <summary>
        ''' Sets the Report Element from the Templates to this Report and Parent Report Item
        ''' </summary>
        ''' <param name="Owner">The Parent Report</param>
        ''' <param name="Parent">The Parent Reporting Base Item</param>
        ''' <remarks>Next, we set the ReportItemBase to this (ourself) via SetItem (each overridden in our descendant classes).</remarks>
        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase)

        End Sub

        ''' <summary>
        ''' Sets the Report Element from the Templates to this Report and Parent Report Item
        ''' </summary>
        ''' <param name="Owner">The Parent Report</param>
        ''' <param name="Parent">The Parent Reporting Base Item</param>
        ''' <param name="contextItem">The incoming Report Element Object from the Report Library Template - to be cast to the correct Type of this Class</param>
        ''' <remarks>This is called when the object is a ReportItemBase, ReportOverlay or ReportDataSelection</remarks>
        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase, contextItem As Object)

        End Sub

    End Class

End Namespace

#End Region
