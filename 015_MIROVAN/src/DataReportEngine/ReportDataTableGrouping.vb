' Renders a data table as HTML split into groups, one per distinct value of a chosen column, with
' optional header and footer paragraphs around the groups. Attributes expose the class to a
' property-grid designer and shape its XML serialization. ToOutput reads the rows from the
' attached table, groups them by the GroupBy column, and hands each group's rows back to that same
' table for rendering under an encoded heading. SetReport and SetParent pass the report and this
' grouping down to the table, so the table stays wired into the same report tree as the grouping.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DataReportEngine

    ' Nested Group Item ... then it contains the same methods
    ' and properties as this Report Data Table Group
    <System.Serializable(), _
     XmlRootAttribute("ReportDataTableGrouping"), _
     XmlTypeAttribute(TypeName:="ReportDataTableGrouping")> _
    Public Class ReportDataTableGrouping
        Inherits ReportBaseTable

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal groupBy As String)
            MyBase.New()

        End Sub

        Private Sub setDefaultSettings()


        End Sub

        ''' <summary>
        ''' Hidden from the property grid by Browsable(False). The value is the column name whose
        ''' per-row value ToOutput uses as the group key, so it must name a column of the rows the
        ''' table returns.
        ''' </summary>
        <Browsable(False)> Public Property GroupBy() As String
            Get
                Return _groupBy
            End Get
            Set(ByVal value As String)
                _groupBy = value
            End Set
        End Property

        <DisplayName("Editor"), _
         Category("Report Item"), XmlIgnoreAttribute(), _
         Description("The Report Properties Page Editor for the Report Item."), _
         EditorAttribute(GetType(ReportDataTableGroupEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Shadows Property Editor() As ReportDataTableGrouping
            Get

            End Get
            Set(ByVal value As ReportDataTableGrouping)

            End Set
        End Property

        <CategoryAttribute("Report Data"), _
         TypeConverter(GetType(ReportDataNamespacesList)), _
         DescriptionAttribute("The Report Item Namespace."), _
         DisplayNameAttribute("Namespace")> _
        Public Overloads Property [Namespace]() As String
            Get

            End Get
            Set(ByVal value As String)


            End Set
        End Property

        <DisplayName("Data Context"), _
            Category("Report Data"), _
            Description("The Data Context for the Report Data Table Group.")> _
        Public Overloads Property DataContext As ReportDataContext
            Get

            End Get
            Set(value As ReportDataContext)

            End Set
        End Property

        <DisplayName("Context Source"), _
            Category("Report Data"), _
            Description("The Data Context Source for the Report Item as either a Local Data Context or a Report Shared Named Data Context.")> _
        Public Overloads Property ContextSource As ReportDataSourceContext.ContextSources
            Get

            End Get
            Set(value As ReportDataSourceContext.ContextSources)

            End Set
        End Property


        <CategoryAttribute("Report Data"), _
            TypeConverter(GetType(ReportDataContextsList)), _
            DescriptionAttribute("The Data Context Name for the Report Item as the Report Shared Data Context."), _
            DisplayNameAttribute("Context Name")> _
        Public Overloads Property ContextName As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property

#Region "Print Options"

        <DisplayName("Group By Header"), _
         EditorAttribute(GetType(ReportDataTableGroupHeaderEditor), _
         GetType(System.Drawing.Design.UITypeEditor)), _
         Category("Report Data Group")> _
        Public Property GroupByHeader() As ReportDataTableGroupHeader
            Get

            End Get
            Set(ByVal value As ReportDataTableGroupHeader)


            End Set
        End Property

        ''' <summary>
        ''' When set, this paragraph content is written once, before the first group heading.
        ''' ToOutput skips it when it is Nothing.
        ''' </summary>
        <DisplayName("Header Content"), _
         TypeConverter(GetType(ReportParagraphPropertiesConverter)), _
         Category("Report Data Group"), _
         EditorAttribute(GetType(ReportParagraphingEditor), _
         GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property Header() As ReportParagraphing
            Get
                Return _header
            End Get
            Set(ByVal value As ReportParagraphing)
                _header = value
            End Set
        End Property

#Region "Table Properties"


        ''' <summary>
        ''' The table is both the source of the rows and the renderer of each group. With no table,
        ''' ToOutput returns Nothing, and SetReport and SetParent have nothing to pass down.
        ''' </summary>
        <Category("Report Data Group"), _
         DisplayName("Data Table"), _
         EditorAttribute(GetType(ReportDataTableEditor), _
         GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property ReportTable() As ReportDataTabling
            Get
                Return _reportTable
            End Get
            Set(ByVal value As ReportDataTabling)
                _reportTable = value
            End Set
        End Property

#End Region

#Region "Graph Properties"

        <Category("Report Data Group"), _
         TypeConverter(GetType(ReportChartingPropertiesConverter)), _
         Editor(GetType(ReportChartingBaseEditor), GetType(System.Drawing.Design.UITypeEditor)), _
         DisplayName("Data Chart")> _
        Public Property ReportChart() As ReportChartingBase
            Get

            End Get
            Set(ByVal value As ReportChartingBase)

            End Set
        End Property

        ''' <summary>
        ''' The Chart Position either above or below the Report Data Table.
        ''' </summary>
        <Flags()> Public Enum ChartPositions
            ''' <summary>
            ''' Flags values combine bitwise. None (0) means no chart, Below_Table (1) and
            ''' Above_Table (2) are the single placements, and Below_Table Or Above_Table gives 3,
            ''' which means a chart on both sides of the table.
            ''' </summary>
            None = 0
            Below_Table = 1
            Above_Table = 2
        End Enum
        ''' <summary>
        ''' RefreshProperties.All makes the grid re-read every property after a change.
        ''' FlagEnumUIEditor lets the user tick several ChartPositions flags at once rather than
        ''' pick a single value.
        ''' </summary>
        <RefreshProperties(RefreshProperties.All)> _
        <EditorAttribute(GetType(FlagEnumUIEditor), _
        GetType(System.Drawing.Design.UITypeEditor)), _
        Description("The Chart Position either above or below the Report Data Table."), _
        Category("Report Data Group"), DisplayName("Chart Position")> _
        Public Property ChartPosition() As ChartPositions
            Get

            End Get
            Set(ByVal value As ChartPositions)

            End Set
        End Property
        ''' <summary>
        ''' Starts at None (0), the default for an enum field, until a position is assigned.
        ''' </summary>
        Private _chartPosition As ChartPositions

#End Region

        ''' <summary>
        ''' When set, this paragraph content is written once, after the last group's table.
        ''' </summary>
        <DisplayName("Footer Content"), _
         TypeConverter(GetType(ReportParagraphPropertiesConverter)), _
         Category("Report Data Group"), _
         EditorAttribute(GetType(ReportParagraphingEditor), _
         GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property Footer() As ReportParagraphing
            Get
                Return _footer
            End Get
            Set(ByVal value As ReportParagraphing)
                _footer = value
            End Set
        End Property

        <DisplayName("Page Break"), _
         Category("Report Data Group"), _
         Description("The Data Table Group Page Break option for PDF Outputs.")> _
        Public Property GroupPageBreak() As ReportPageBreak
            Get

            End Get
            Set(ByVal value As ReportPageBreak)

            End Set
        End Property


#End Region

        <DisplayName("Line Break"), _
         Category("Report Output"), _
         EditorAttribute(GetType(FlagEnumUIEditor), _
         GetType(System.Drawing.Design.UITypeEditor)), _
         Description("The Line Break option for the Report Item."), _
         RefreshProperties(RefreshProperties.All)> _
        Public Shadows Property LineBreak() As HTML.LineBreaks
            Get

            End Get
            Set(ByVal value As HTML.LineBreaks)


            End Set
        End Property

#Region " Grouping Data Methods "

        ''' <summary>
        ''' Data Groups i.e. Nested Data Groups for this Data Group ...
        ''' </summary>
        <Browsable(False), _
         XmlArrayAttribute("DataGroups"), _
         XmlArrayItemAttribute("DataGroup", GetType(ReportDataTableGrouping))> _
        Public Property DataGroups() As System.Collections.ArrayList
            Get

            End Get
            Set(ByVal value As System.Collections.ArrayList)

            End Set
        End Property

#End Region

#Region " Report Build Options "
        <Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor)), _
        Category("Report Output"), _
         Description("The Build Option for the Report Item. The Report Item can be Included in the HTML and / or PDF Builds."), _
         DisplayName("Build Option"), _
         RefreshProperties(RefreshProperties.All)> _
        Public Overloads Property BuildOption() As ReportBaseOutput.BuildOptions
            Get

            End Get
            Set(ByVal value As ReportBaseOutput.BuildOptions)

            End Set
        End Property
#End Region

#Region "Data Report Build Options"

        Public Overloads Sub Clear()

        End Sub

        ''' <summary>
        ''' Clears the Data Table Filters for sorting table rows i.e.
        ''' returns the table back to its default sort state.
        ''' </summary>
        Public Overloads Sub ClearFilters()

        End Sub

#End Region

#Region "Report Generation Output"

        ''' <summary>
        ''' Defines how the Report Table will be built i.e. 
        ''' Building the HTML Report Table GRID for the Data Report Data Table Grouping
        ''' </summary>
        Public Overloads Function ToOutput() As String
            ' With no table there are no rows to group, so the caller gets Nothing rather than an
            ' empty string and must handle that case.
            If _reportTable Is Nothing Then Return Nothing
            Dim html As New System.Text.StringBuilder()
            ' The header goes before the loop, so it appears once for the whole grouping and not
            ' once per group.
            If _header IsNot Nothing Then html.Append(Reporting.WriteContent(_header))
            ' LINQ GroupBy keeps keys in the order they first appear, and keeps rows within each
            ' group in source order. Each key is the column value converted to a string, so DBNull
            ' values fall together into one group. For example, Region values East, West, East
            ' give two groups: East with rows 1 and 3, then West with row 2.
            For Each group As IGrouping(Of String, DataRow) In _reportTable.GetDataRows().GroupBy(Function(row) Convert.ToString(row(_groupBy)))
                ' The group key comes from the data, so it is HTML-encoded before it goes into the
                ' heading. A value such as "A<B" then shows as text instead of being read as
                ' markup.
                html.Append("<h3 class=""ReportDataGroup"">" & System.Web.HttpUtility.HtmlEncode(group.Key) & "</h3>" & Environment.NewLine)
                ' The same table renders only this group's rows. Each group gets its own complete
                ' table under its heading, and every table uses the table's own column layout.
                html.Append(_reportTable.ToOutput(group.ToList()) & Environment.NewLine)
            Next
            ' The footer is appended after every group, so it closes the whole output once.
            If _footer IsNot Nothing Then html.Append(Reporting.WriteContent(_footer))
            Return html.ToString()
        End Function
        Public Overloads Sub Build()

        End Sub

#End Region

#Region "Data Grouping - Subroutine Methods"

        Private Function mergeDataGroupHeaders(ByVal group As ReportDataTableGrouping, ByVal splitter As String) As System.Collections.Hashtable

            Return Nothing

        End Function

        Public Sub SetDefaultDataGroup(ByVal group As ReportDataTableGrouping)

        End Sub

        Private Sub populateDataTableColumns(ByVal group As ReportDataTableGrouping, ByVal splitter As String)


        End Sub

        Private Sub createDataGroupTable(ByVal dataGroup As ReportDataTableGrouping)


        End Sub

#End Region

#Region "Grouping De-Compilation Methods "

#Region "Protected Data Chart Generation "

        ''' <summary>
        ''' Generates the HTML Data Chart to be displayed for the Report Item.
        ''' </summary>
        Protected Sub GenerateChart(ByVal rows As DataRowCollection, ByVal group As ReportDataTableGrouping)

        End Sub

        ''' <summary>
        ''' Generates the HTML Data Chart to be displayed for the Report Item.
        ''' </summary>
        Protected Sub GenerateChart(ByVal oData As String, ByVal dr As ReportDataTableGrouping)

        End Sub


        Protected Sub GenerateChart(ByVal DataRows As System.Collections.Generic.List(Of System.Data.DataRow), ByVal dr As ReportDataTableGrouping)

        End Sub


#End Region

        Private Sub refreshDataGrouping()


        End Sub

        Private Sub sortDataGroup()

        End Sub

#End Region

#Region "Overridden Report Base Methods"

        ''' <summary>
        ''' Determines whether the Report Rule is TRUE or FALSE
        ''' </summary>
        Public Function RuleToBoolean() As Boolean

            ' The function returns True unconditionally and evaluates no rule.
            Return True
        End Function

        Public Overloads Function CopyItem() As ReportDataTableGrouping

            Return Nothing

        End Function

        ''' <summary>
        ''' Sets the Report Base Data Table Report Item with the Parent Report
        ''' </summary>
        Public Overloads Overrides Sub SetReport(ByVal report As Report)
            ' The base class records the report first. The report is then forwarded to the table,
            ' so the table resolves against the same parent report as this grouping.
            MyBase.SetReport(report)
            If _reportTable IsNot Nothing Then _reportTable.SetReport(report)
        End Sub

        ''' <summary>
        ''' Sets the Report Base Data Table Report Item with the specified Parent
        ''' </summary>
        Public Overloads Overrides Sub SetParent(ByVal value As ReportBase)
            MyBase.SetParent(value)
            ' The table's parent is set to this grouping, not to the value passed in. The table
            ' therefore sits one level below the grouping in the report hierarchy, while the
            ' grouping itself takes the given parent.
            If _reportTable IsNot Nothing Then _reportTable.SetParent(Me)
        End Sub

        ''' <summary>
        ''' Sets the Report Base Data Table Report Item with the specified Namespace
        ''' </summary>
        Public Overloads Overrides Sub SetNamespace(ByVal [namespace] As String)


        End Sub

        Public Overloads Overrides Sub SetItem(ByVal report As Report, ByVal parent As ReportBase)


        End Sub

        ''' <summary>
        ''' Sets the Report Base Data Table Report Item with the specified Report,
        ''' Report Parent and Report Data Source
        ''' </summary>
        Public Overloads Overrides Sub SetItem(ByVal report As Report, ByVal parent As ReportBase, ByVal datasource As Object)

        End Sub

#End Region


        Private _groupColumnStart As Integer

        Friend GroupColumnCount As Integer

        Friend IsGroupNested As Boolean

        Private _dataGroups As ArrayList


        ''' <summary>
        ''' Backing store for GroupBy. ToOutput reads it once for every row while building the group
        ''' keys.
        ''' </summary>
        Private _groupBy As String


        Private _groupByHeader As ReportDataTableGroupHeader

        ''' <summary>
        ''' Backing store for Header. ToOutput checks it against Nothing before writing it.
        ''' </summary>
        Private _header As ReportParagraphing

        ''' <summary>
        ''' Backing store for ReportTable. It is shared by ToOutput, SetReport and SetParent, each
        ''' of which checks it against Nothing first.
        ''' </summary>
        Private _reportTable As ReportDataTabling

        Private _reportChart As ReportChartingBase

        ''' <summary>
        ''' Backing store for Footer. ToOutput writes it only when it is not Nothing.
        ''' </summary>
        Private _footer As ReportParagraphing

        Private _groupPageBreak As ReportPageBreak

        Private _lineBreak As HTML.LineBreaks


    End Class

End Namespace
