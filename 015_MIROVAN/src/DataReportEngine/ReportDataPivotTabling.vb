Imports MIROVAN.DataReportEngine.BaseReportItems
Imports MIROVAN.DataReportEngine.CompilerResults
Imports System.ComponentModel
Imports System.Drawing.Design
Imports MIROVAN.DataReportEngine.HTML
Imports System.Xml.Serialization
Imports MIROVAN.Common.ExtendedDataSet
Imports System.Linq
Imports MIROVAN.Common
Imports System.Web.UI.WebControls

Namespace DataReportEngine

    ''' <summary>
    ''' ReportDataPivotTabling represents the Report Data Pivot Table Item.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable, XmlTypeAttribute(TypeName:="ReportDataPivotTabling")> _
    <XmlRoot("ReportDataPivotTabling")> _
    <Editor(GetType(ReportDataPivotTableEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Class ReportDataPivotTabling
        Inherits ReportDataTableBase

        Private _reportForeColor As ReportForeColour
        Private _showHeader As Boolean
        Private _showHeaderTitles As Boolean
        Private _headerCellStyle As ReportTableCellStyling
        Private _showHeaderFormat As Boolean
        Private _headerDataFormat As ReportDataFormats
        Private _showFooter As Boolean
        Private _showFooterTitles As Boolean
        Private _footerCellStyle As ReportTableCellStyling
        Private _showFooterFormat As Boolean
        Private _footerDataFormat As ReportDataFormats
        Private _showRow As Boolean
        Private _showRowTitles As Boolean
        Private _rowCellStyle As ReportTableCellStyling
        Private _showRowFormat As Boolean
        Private _rowDataFormat As ReportDataFormats
        Private _showTotals As Boolean
        Private _showGroupTotals As Boolean
        Private _showEmptyData As Boolean
        Private _showColumnTitles As Boolean
        Private _showColumn As Boolean
        Private _columnCellStyle As ReportTableCellStyling
        Private _showColumnFormat As Boolean
        Private _columnDataFormat As ReportDataFormats
        Private _emptyDataText As String

        ''' <summary>
        ''' GridView is a web control and is not marked serializable, so NonSerialized keeps binary
        ''' serialization of this Serializable item from trying to write it. WithEvents lets its
        ''' events be handled through Handles clauses.
        ''' </summary>
        <NonSerialized()> _
        <XmlIgnore()> _
        <Browsable(False)> _
        Private WithEvents GridView As System.Web.UI.WebControls.GridView

        Private _sortable As Boolean
        Private _pivotColumn As ReportDataPivotTablePivotColumn
        Private _dataColumn As ReportDataTableDataColumn
        Private _pivotFunction As DataSetExtensions.PivotFunction
        Private _showSubTotal As Boolean
        Private _gridLines As System.Web.UI.WebControls.GridLines
        Private _lineBreak As LineBreaks

        ''' <summary>
        ''' Creates a new Report Data Pivot Table Item.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Disposes of the Report Properties and Database Object.
        ''' </summary>
        ''' <param name="disposing">Boolean to Dispose of Unmanaged Resources.</param>
        ''' <remarks></remarks>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso GridView IsNot Nothing Then GridView.Dispose()
            MyBase.Dispose(disposing)
        End Sub

#Region "Properties"

#Region "Report Item"

        ''' <summary>
        ''' Gets or Sets the Editor for the Report Item.
        ''' </summary>
        ''' <value>ReportDataPivotTabling</value>
        ''' <returns>Editor (ReportDataPivotTabling)</returns>
        ''' <remarks></remarks>
        <Category("Report Item"), DisplayName("Editor"), XmlIgnore(), _
        Description("The Report Properties Page Editor for the Report Item."), Editor(GetType(ReportDataPivotTableEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Shadows Property Editor As ReportDataPivotTabling
            Get
                ' Editor is XmlIgnore and carries the pivot table editor attribute, so it serves
                ' the property grid and is never written to the report XML.
                Return Nothing
            End Get
            Set(ByVal value As ReportDataPivotTabling)
            End Set
        End Property

#End Region

#Region "Report Data"

        ''' <summary>
        ''' Gets or Sets the Namespace for the Report Item.
        ''' </summary>
        ''' <value>String</value>
        ''' <returns>Namespace (String)</returns>
        ''' <remarks></remarks>
        <Category("Report Data"), DisplayName("Namespace"), Description("The Report Item Namespace."), TypeConverter(GetType(ReportDataNamespacesList))> _
        Public Shadows Property [Namespace] As String
            Get
                ' This property and the other Shadows and Overloads members here hide any base
                ' member by name or signature rather than overriding it. Code holding a
                ' ReportDataTableBase reference therefore calls the base member, not this one.
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the DataContext for the Report Item.
        ''' </summary>
        ''' <value>DataContext (ReportDataContext)</value>
        ''' <returns>ReportDataContextSource (ReportDataContext)</returns>
        ''' <remarks></remarks>
        <Category("Report Data"), DisplayName("Data Context"), Description("The Data Context for the Report Data Table.")> _
        Public Shadows Property DataContext As ReportDataContext
            Get
                Return Nothing
            End Get
            Set(ByVal value As ReportDataContext)
            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the DataContextSource for the Report Item.
        ''' </summary>
        ''' <value>ContextSource (ContextSources)</value>
        ''' <returns>ContextSource (ContextSources)</returns>
        ''' <remarks></remarks>
        <DisplayName("Context Source"), Description("The Data Context Source for the Report Item as either a Local Data Context or a Report Shared Named Data Context."), Category("Report Data")> _
        Public Shadows Property ContextSource As ReportDataSourceContext.ContextSources
            Get
                ' Nothing converts to the zero value of the ContextSources enumeration.
                Return Nothing
            End Get
            Set(ByVal value As ReportDataSourceContext.ContextSources)
            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the DataContextName for the Report Item.
        ''' </summary>
        ''' <value>ContextName (String)</value>
        ''' <returns>ContextName (String)</returns>
        ''' <remarks></remarks>
        <Category("Report Data"), DisplayName("Context Name"), Description("The Data Context Name for the Report Item as the Report Shared Data Context."), TypeConverter(GetType(ReportDataContextsList))> _
        Public Shadows Property ContextName As String
            Get
                ' The drop-down values come from ReportDataContextsList. As the description
                ' states, the name applies to the Report Shared Data Context.
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property

#End Region

#Region "Report Table"

        ''' <summary>
        ''' Gets or Sets the Report Table Fore Color.
        ''' </summary>
        ''' <value>Forecolor (System.Drawing.Color)</value>
        ''' <returns>Forecolor (System.Drawing.Color)</returns>
        ''' <remarks></remarks>
        <Category("Report Table"), DisplayName("Fore Color"), Description("The Report Data Pivot Table Fore Color."), XmlIgnore()> _
        Public Shadows Property ForeColor As Drawing.Color
            Get
                ' Nothing for a Color structure is Color.Empty. ForeColor is XmlIgnore, so the
                ' colour reaches the report XML only through ReportForeColor, which is hidden from
                ' the property grid instead.
                Return Nothing
            End Get
            Set(ByVal value As Drawing.Color)
            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the Report Fore Color.
        ''' </summary>
        ''' <value>ReportForeColour</value>
        ''' <returns>ReportForeColour</returns>
        ''' <remarks></remarks>
        <Browsable(False)>
        Public Shadows Property ReportForeColor As ReportForeColour
            Get
                Return Nothing
            End Get
            Set(ByVal value As ReportForeColour)
            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the Sortable option for the Report Data Pivot Table.
        ''' </summary>
        ''' <value>Sortable (Boolean)</value>
        ''' <returns>Sortable (Boolean)</returns>
        ''' <remarks></remarks>
        <Category("Report Table"), DisplayName("Sortable"), Description("The Report Data Table as Sortable in HTML view.")> _
        Public Overloads Property Sortable As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property

#End Region

#Region "Report Data Pivot"

        ''' <summary>
        ''' Gets or Sets the Report Data Pivot Table Columns Collection.
        ''' </summary>
        ''' <value>ReportDataPivotTableColumns</value>
        ''' <returns>ReportDataPivotTableColumns</returns>
        ''' <remarks></remarks>
        <TitleAttribute("Report Table Columns"), Category("Report Data Pivot"), DisplayName("Table Columns"), Description("The Report Pivot Data Table Columns.")> _
        Public Overloads Property TableColumns As ReportDataPivotTableColumns

        ''' <summary>
        ''' Gets or Sets the Pivot Column for the Data Pivot Table.
        ''' </summary>
        ''' <value>ReportDataPivotTablePivotColumn</value>
        ''' <returns>ReportDataPivotTablePivotColumn</returns>
        ''' <remarks></remarks>
        <Category("Report Data Pivot"), DisplayName("Pivot Column"), Description("The Name of Table Column to Pivot on the Report Data Table.")> _
        <Editor(GetType(ReportItemEditor), GetType(System.Drawing.Design.UITypeEditor))>
        Public Overloads Property PivotColumn As ReportDataPivotTablePivotColumn
            Get
                Return _pivotColumn
            End Get
            Set(ByVal value As ReportDataPivotTablePivotColumn)
                _pivotColumn = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the Data Column for the Data Pivot Table.
        ''' </summary>
        ''' <value>ReportDataTableDataColumn</value>
        ''' <returns>ReportDataTableDataColumn</returns>
        ''' <remarks></remarks>
        <Category("Report Data Pivot"), DisplayName("Data Column"), Description("The Data Column on the Report Data Pivot Table.")> _
        <Editor(GetType(ReportItemEditor), GetType(System.Drawing.Design.UITypeEditor))>
        Public Overloads Property DataColumn As ReportDataTableDataColumn
            Get
                Return _dataColumn
            End Get
            Set(ByVal value As ReportDataTableDataColumn)
                _dataColumn = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the Pivot Function as part of the Data Pivot Table.
        ''' </summary>
        ''' <value>PivotFunction</value>
        ''' <returns>PivotFunction</returns>
        ''' <remarks></remarks>
        <Category("Report Data Pivot"), DisplayName("Pivot Function"), Description("The Pivot Function for the Report Data Pivot Table.")> _
        Public Overloads Property PivotFunction As DataSetExtensions.PivotFunction
            Get
                Return _pivotFunction
            End Get
            Set(ByVal value As DataSetExtensions.PivotFunction)
                _pivotFunction = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the Show Sub Total option for the Report Data Pivot Table.
        ''' </summary>
        ''' <value>ShowSubTotal (Boolean)</value>
        ''' <returns>ShowSubTotal (Boolean)</returns>
        ''' <remarks></remarks>
        <Category("Report Data Table"), DisplayName("Show Sub Total"), Description("The option to Show Sub Total on the Report Data Pivot Table.")> _
        Public Overloads Property ShowSubTotal As Boolean
            Get
                ' ShowSubTotal and GridLines are listed under the Report Data Table category in
                ' the grid, not under Report Data Pivot as their region suggests.
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the GridLines option for the Data Pivot Table.
        ''' </summary>
        ''' <value>GridLines (WebControls.GridLines)</value>
        ''' <returns>GridLines (WebControls.GridLines)</returns>
        ''' <remarks></remarks>
        <Category("Report Data Table"), DisplayName("Grid Lines"), Description("The option to Show Gird Lines on the Data Pivot Table.")> _
        Public Overloads Property GridLines As System.Web.UI.WebControls.GridLines
            Get
                ' Nothing converts to GridLines.None, the zero member of that enumeration.
                Return Nothing
            End Get
            Set(ByVal value As System.Web.UI.WebControls.GridLines)
            End Set
        End Property

#End Region

#Region "Report Output"

        ''' <summary>
        ''' Gets or Sets the Report Build Option.
        ''' </summary>
        ''' <value>BuildOptions</value>
        ''' <returns>BuildOptions</returns>
        ''' <remarks></remarks>
        <Category("Report Output"), DisplayName("Build Option"), Description("The Build Option for the Report Item. The Report Item can be Included in the HTML and / or PDF Builds."), Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor)), RefreshProperties(RefreshProperties.All)> _
        Public Overloads Property BuildOption As ReportBaseOutput.BuildOptions
            Get
                ' RefreshProperties.All makes the property grid re-read every property after this
                ' value changes, so anything shown that depends on the build option is redrawn.
                ' Nothing is the zero value of BuildOptions, with no flag set.
                Return Nothing
            End Get
            Set(ByVal value As ReportBaseOutput.BuildOptions)
            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the Line Break for the Report Item.
        ''' </summary>
        ''' <value>LineBreaks</value>
        ''' <returns>LineBreaks</returns>
        ''' <remarks></remarks>
        <Category("Report Output"), DisplayName("Line Break"), Description("The Line Break option for the Report Item."), Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor)), RefreshProperties(RefreshProperties.All)> _
        Public Overloads Property LineBreak As LineBreaks
            Get
                ' The same grid refresh applies as for BuildOption. Nothing is the zero value of
                ' LineBreaks.
                Return Nothing
            End Get
            Set(ByVal value As LineBreaks)
            End Set
        End Property

#End Region

#End Region

#Region "Method"

        ''' <summary>
        ''' Clears the Report Item of all Objects.
        ''' </summary>
        ''' <remarks></remarks>
        Public Overloads Sub Clear()

        End Sub

        ''' <summary>
        ''' Loads the Report Item XML File to Load the Report Item's Options and Objects.
        ''' </summary>
        ''' <remarks></remarks>
        Public Overloads Sub LoadOptions()

        End Sub

        ''' <summary>
        ''' Builds the Report Data Pivot Table Item.
        ''' </summary>
        ''' <remarks></remarks>
        Public Overloads Sub Build()

        End Sub

#Region "Load"

        ''' <summary>
        ''' Loads the Data for the Report Pivot Table.
        ''' </summary>
        ''' <remarks></remarks>
        Public Overloads Sub LoadData()

        End Sub

#End Region

#Region "Style"

        ''' <summary>
        ''' Writes the JavaScript for the GridView Element.
        ''' </summary>
        ''' <remarks></remarks>
        Private Overloads Sub RenderStyle()

        End Sub

        ''' <summary>
        ''' Sets the TableItemStyle for the Report Table Cell Style of the Report Table Cell Item.
        ''' </summary>
        ''' <param name="e">Web.UI.WebControls.TableItemStyle</param>
        ''' <param name="p">ReportTableCellStyling</param>
        ''' <remarks></remarks>
        Private Overloads Sub CellItemStyle(ByVal e As System.Web.UI.WebControls.TableItemStyle, ByVal p As ReportTableCellStyling)

        End Sub

        ''' <summary>
        ''' Sets the GridViewRow Style for the Report Table Cell Style of the Report Table Row Item.
        ''' </summary>
        ''' <param name="e">Web.UI.WebControls.GridViewRow</param>
        ''' <param name="p">ReportTableCellStyling</param>
        ''' <remarks></remarks>
        Private Overloads Sub RowItemStyle(ByVal e As System.Web.UI.WebControls.GridViewRow, ByVal p As ReportTableCellStyling)

        End Sub

        ''' <summary>
        ''' Sets the GridViewCell Style for the Report Table Cell Style of the Report Table Cell Item.
        ''' </summary>
        ''' <param name="e">Web.UI.WebControls.TableCell</param>
        ''' <param name="p">ReportTableCellStyling</param>
        ''' <remarks></remarks>
        Private Overloads Sub ColumnItemStyle(ByVal e As System.Web.UI.WebControls.TableCell, ByVal p As ReportTableCellStyling)

        End Sub

        ''' <summary>
        ''' Sets the Report Table Header Style Options.
        ''' </summary>
        ''' <remarks></remarks>
        Private Overloads Sub HeaderStyle()

        End Sub

        ''' <summary>
        ''' Sets the Report Table Footer Style Options.
        ''' </summary>
        ''' <remarks></remarks>
        Private Overloads Sub FooterStyle()

        End Sub

        ''' <summary>
        ''' Sets the Report Table Data Style Options.
        ''' </summary>
        ''' <remarks></remarks>
        Private Overloads Sub DataStyle()

        End Sub

#End Region

#Region "Data"

        ''' <summary>
        ''' Optional parameter defaults are compiled into each call site, so a changed default takes
        ''' effect only where the callers are rebuilt.
        ''' </summary>
        Private Overloads Sub RowStringToOutput(ByVal e As System.Web.UI.WebControls.GridViewRow, ByVal p As ReportFieldFormatting, Optional ByVal s As String = "", Optional ByVal x As Boolean = False)

        End Sub

        Private Overloads Sub RowDataFormatToOutput(ByVal e As System.Web.UI.WebControls.GridViewRow, ByVal p As ReportDataFormats, Optional ByVal s As Boolean = False)

        End Sub

        Private Overloads Sub RowFieldFormatToOutput(ByVal e As System.Web.UI.WebControls.GridViewRow, ByVal p As ReportFieldFormatting, ByVal s As ReportDataFormats, Optional ByVal x As Boolean = False)

        End Sub

        Private Overloads Sub RowObjectToOutput(ByVal e As System.Web.UI.WebControls.GridViewRow, Optional ByVal p As String = "", Optional ByVal s As Boolean = False)

        End Sub

        Private Overloads Sub CellFieldFormatToOutput(ByVal e As System.Web.UI.WebControls.TableCell, ByVal p As ReportFieldFormatting, ByVal s As ReportDataFormats, Optional ByVal x As Boolean = False)

        End Sub

        Private Overloads Sub CellObjectToOutput(ByVal e As System.Web.UI.WebControls.TableCell, Optional ByVal p As String = "", Optional ByVal s As Boolean = False)

        End Sub

        Private Overloads Sub CellStringToOutput(ByVal e As System.Web.UI.WebControls.TableCell, ByVal p As ReportFieldFormatting, Optional ByVal s As String = "", Optional ByVal x As Boolean = False)

        End Sub

        Private Overloads Sub CellDataFormatToOutput(ByVal e As System.Web.UI.WebControls.TableCell, ByVal p As ReportDataFormats, Optional ByVal s As Boolean = False)

        End Sub

#End Region

#Region "Output"

        ''' <summary>
        ''' Build the Report Item Output using the HTML Renderer via XSLT Transformation.
        ''' </summary>
        ''' <returns>String</returns>
        ''' <remarks></remarks>
        Public Overloads Function ToOutput() As String

            Dim rows As List(Of DataRow) = GetDataRows()
            Dim rowColumn As ReportDataPivotTableColumn = Me.TableColumns.First()
            Dim pivotValues As List(Of String) = rows.Select(Function(r) Convert.ToString(r(_pivotColumn.Name))).Distinct().ToList()
            Dim html As New System.Text.StringBuilder("<table class=""ReportDataPivotTable"">" & Environment.NewLine & "<tr><th>" &
                System.Web.HttpUtility.HtmlEncode(If(rowColumn.HeaderText, rowColumn.Name)) & "</th>")
            For Each value As String In pivotValues
                html.Append("<th>" & System.Web.HttpUtility.HtmlEncode(value) & "</th>")
            Next
            html.Append("</tr>" & Environment.NewLine)
            For Each group As IGrouping(Of String, DataRow) In rows.GroupBy(Function(r) Convert.ToString(r(rowColumn.Name)))
                html.Append("<tr><td>" & System.Web.HttpUtility.HtmlEncode(group.Key) & "</td>")
                For Each value As String In pivotValues
                    Dim pivotValue As String = value
                    Dim cells As List(Of Object) = group.Where(Function(r) Convert.ToString(r(_pivotColumn.Name)) = pivotValue).Select(Function(r) r(_dataColumn.Name)).ToList()
                    Dim cell As Object = Nothing
                    If cells.Count > 0 OrElse _pivotFunction = DataSetExtensions.PivotFunction.Count Then
                        Select Case _pivotFunction
                            Case DataSetExtensions.PivotFunction.Count : cell = cells.Count
                            Case DataSetExtensions.PivotFunction.Average : cell = cells.Average(Function(c) CDbl(c))
                            Case DataSetExtensions.PivotFunction.Max : cell = cells.Max(Function(c) CDbl(c))
                            Case DataSetExtensions.PivotFunction.Min : cell = cells.Min(Function(c) CDbl(c))
                            Case DataSetExtensions.PivotFunction.First, DataSetExtensions.PivotFunction.None : cell = cells.First()
                            Case DataSetExtensions.PivotFunction.Last : cell = cells.Last()
                            Case Else : cell = cells.Sum(Function(c) CDbl(c))
                        End Select
                    End If
                    html.Append("<td>" & System.Web.HttpUtility.HtmlEncode(Convert.ToString(cell)) & "</td>")
                Next
                html.Append("</tr>" & Environment.NewLine)
            Next
            Return html.Append("</table>").ToString()

        End Function

#End Region

        ''' <summary>
        ''' Builds a Borderline on the GridView Row as well as the Composite Data.
        ''' </summary>
        ''' <param name="sender">System.Web.UI.WebControls.GridView</param>
        ''' <param name="e">System.Web.UI.WebControls.GridViewRow</param>
        ''' <param name="s">Integer</param>
        ''' <remarks></remarks>
        Private Overloads Sub Borderline(ByVal sender As System.Web.UI.WebControls.GridView, ByVal e As System.Web.UI.WebControls.GridViewRow, ByVal s As Integer)

        End Sub

        ''' <summary>
        ''' Gets the CSS Style for the indicated borderline for the group in index.
        ''' </summary>
        ''' <param name="e">String</param>
        ''' <param name="p">Integer</param>
        ''' <param name="s">Integer</param>
        ''' <returns>String</returns>
        ''' <remarks></remarks>
        Private Overloads Function BorderlineStyle(ByVal e As String, ByVal p As Integer, ByVal s As Integer) As String

            Return Nothing

        End Function

        ''' <summary>
        ''' Gets the CSS Style for the Report Data Pivot Table.
        ''' </summary>
        ''' <returns>String</returns>
        ''' <remarks></remarks>
        Private Overloads Function GetTableStyle() As String

            Return Nothing

        End Function

        ''' <summary>
        ''' Handles the GridView upon Data Binding.
        ''' </summary>
        ''' <param name="sender">Web.UI.WebControls.GridView</param>
        ''' <param name="e">System.EventArgs</param>
        ''' <remarks></remarks>
        Private Overloads Sub GridViewDataBound(ByVal sender As Object, ByVal e As System.EventArgs)

        End Sub

        ''' <summary>
        ''' Sets the GridView Row upon Data Binding.
        ''' </summary>
        ''' <param name="sender">Web.UI.WebControls.GridView</param>
        ''' <param name="e">Web.UI.WebControls.GridViewRowEventArgs</param>
        ''' <remarks></remarks>
        Private Overloads Sub GridViewRowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs)

        End Sub

        ''' <summary>
        ''' Evaluates the Rule of the Report Item.
        ''' </summary>
        ''' <returns>Boolean</returns>
        ''' <remarks></remarks>
        Public Overloads Function RuleToBoolean() As Boolean

            Return True

        End Function

        ''' <summary>
        ''' Sets the Node, Namespace, DataSet, DataTableName, DataTableMarkersName, SelectPath and Pivot Table Column Names for the Report Item.
        ''' </summary>
        ''' <remarks></remarks>
        Public Overloads Sub SetReport()

        End Sub

        ''' <summary>
        ''' Overrides, unlike the Overloads members in this class, is dispatched virtually, so a
        ''' call made through a base-class reference reaches this method.
        ''' </summary>
        Public Overrides Sub SetReport(ByVal Owner As Report)
            MyBase.SetReport(Owner)
        End Sub

        Public Overrides Sub SetParent(ByVal Parent As ReportBase)
            MyBase.SetParent(Parent)
        End Sub

        Public Overloads Sub SetNamespace()

        End Sub

        Public Overrides Sub SetNamespace(ByVal e As String)

        End Sub

        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)

        End Sub

        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)

        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Provides the Property Page Editor for the Report Data Pivot Table.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ReportDataPivotTableEditor

        Inherits UITypeEditor

        ''' <summary>
        ''' The property grid creates this editor by reflection from the Editor attribute, so a
        ''' public parameterless constructor must remain.
        ''' </summary>
        Public Sub New()
            MyBase.New()

        End Sub

        Public Overrides Function GetEditStyle(context As ComponentModel.ITypeDescriptorContext) As Drawing.Design.UITypeEditorEditStyle

            Return Nothing

        End Function

        ''' <summary>
        ''' The object returned here is what the property grid assigns back to the edited property.
        ''' </summary>
        Public Overrides Function EditValue(context As ComponentModel.ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object

            Return Nothing

        End Function

    End Class

#Region "List"

    ''' <summary>
    ''' Provides a list of Report Data Query Names for the Report.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ReportDataQueriesList

        Inherits StringConverter

        ''' <summary>
        ''' Shared, so one array serves every converter instance and every report that uses this
        ''' list.
        ''' </summary>
        Private Shared _queries As String()

        ''' <summary>
        ''' Type converters are created by reflection from the TypeConverter attribute, so a public
        ''' parameterless constructor must remain.
        ''' </summary>
        Public Sub New()
            MyBase.New()

        End Sub

        <XmlIgnore()> _
        Public Shared ReadOnly Property Queries() As String()
            Get
                Return Nothing
            End Get

        End Property

        Public Overrides Function GetStandardValues(context As ComponentModel.ITypeDescriptorContext) As ComponentModel.TypeConverter.StandardValuesCollection

            Return Nothing

        End Function

        ''' <summary>
        ''' Returning True tells the property grid to offer a drop-down of standard values.
        ''' </summary>
        Public Overrides Function GetStandardValuesSupported(context As ComponentModel.ITypeDescriptorContext) As Boolean

            Return True

        End Function

        ''' <summary>
        ''' Returning True makes the drop-down non-editable, so only values from the list can be
        ''' picked.
        ''' </summary>
        Public Overrides Function GetStandardValuesExclusive(context As ComponentModel.ITypeDescriptorContext) As Boolean

            Return True

        End Function

    End Class

    ''' <summary>
    ''' Provides a list of Report Rules for the Report.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ReportDataRulesList

        Inherits StringConverter

        ''' <summary>
        ''' Shared, so one array serves every converter instance and every report that uses this
        ''' list.
        ''' </summary>
        Private Shared _rules As String()

        ''' <summary>
        ''' Type converters are created by reflection, so a public parameterless constructor must
        ''' remain.
        ''' </summary>
        Public Sub New()
            MyBase.New()

        End Sub

        <XmlIgnore()> _
        Public Shared ReadOnly Property Rules() As String()
            Get
                Return Nothing
            End Get

        End Property

        Public Overrides Function GetStandardValues(context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection

            Return Nothing

        End Function

        ''' <summary>
        ''' Returning True tells the property grid to offer a drop-down of standard values.
        ''' </summary>
        Public Overrides Function GetStandardValuesSupported(context As ComponentModel.ITypeDescriptorContext) As Boolean

            Return True

        End Function

        ''' <summary>
        ''' Returning True makes the drop-down non-editable, so only listed rules can be picked.
        ''' </summary>
        Public Overrides Function GetStandardValuesExclusive(context As ComponentModel.ITypeDescriptorContext) As Boolean

            Return True

        End Function

    End Class

#End Region

End Namespace
