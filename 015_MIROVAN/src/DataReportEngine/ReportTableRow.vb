' Declares the serializable model types for a table row in the report engine: the row with its
' styling, cells, background image and data-context settings; a row rule holding a rule context,
' container, column name and row limit; a type converter and UI type editor for that rule; a
' collection of rows; and a table style that adds a border. The System.ComponentModel attributes
' on each property decide how it appears in a property grid: its category, display name,
' description, and any converter or editor. XmlType and XmlRoot fix the element names used by
' XmlSerializer. Serializable opts the classes into runtime serialization.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Web.UI
Imports System.Xml.Serialization

Namespace DataReportEngine

    ''' <summary>
    ''' Data Report Engine Report Row Class.
    ''' </summary>
    <Serializable(), XmlType("ReportTableRow"), XmlRoot("ReportTableRow")> Public Class ReportTableRow : Inherits ReportItemOutput

#Region " Properties "

        ''' <summary>
        ''' NonSerialized keeps this back-reference to the owning table out of runtime
        ''' serialization, so serializing a row does not pull in the table that contains it. The
        ''' ReportTable property over it is likewise hidden from the grid and from XML.
        ''' </summary>
        <NonSerialized()> Private mTable As ReportTabling
        Private mHeader As Boolean
        Private mStyling As ReportTableCellStyling
        Private mStyleName As String
        Private mCSSClass As String
        Private mCells As ReportTableCells
        Private mBackgndImage As ReportBackgroundImage

        ''' <summary>
        ''' Shown in the grid under the "Report Row" category. Header and the Cells and Background
        ''' Image properties are grouped there apart from style and data settings.
        ''' </summary>
        <DisplayName("Header"),
        Category("Report Row"),
        Description("The Report Table Row as a Header.")>
        Public Property Header As Boolean
            Get
                Return True
            End Get
            Set(ByVal Value As Boolean)
            End Set
        End Property

        ''' <summary>
        ''' The Editor attribute pairs this property with ReportTableCellStylingEditor as its
        ''' UITypeEditor, so the grid hands editing of the styling object to that editor rather than
        ''' offering plain text entry.
        ''' </summary>
        <Description("The Styling of the Report Table Row."),
        Editor(GetType(ReportTableCellStylingEditor), GetType(UITypeEditor)),
        Category("Report Style"),
        DisplayName("Styling")>
        Public Property Styling As ReportTableCellStyling
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportTableCellStyling)
            End Set
        End Property

        ''' <summary>
        ''' Text shown and typed in the grid for this string goes through the ReportStylesList
        ''' converter. The name is meant to pick a style defined elsewhere in the report rather than
        ''' carry the styling itself as Styling does.
        ''' </summary>
        <Description("The Style Name of the Report Column."),
        TypeConverter(GetType(ReportStylesList)),
        Category("Report Style"),
        DisplayName("Style Name")>
        Public Property StyleName As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        ''' <summary>
        ''' Converted through CSSStyleClasses in the grid, in the same way StyleName uses
        ''' ReportStylesList.
        ''' </summary>
        <DisplayName("Style Class"),
        Category("Report CSS"),
        TypeConverter(GetType(CSSStyleClasses)),
        Description("The Name of the CSS Style Class for the Report Item. The CSS Class overrides Font styles.")>
        Public Property CSSClass As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        ''' <summary>
        ''' TableCells is an auto-implemented public read/write property, so a value assigned is the
        ''' value read back. Being public and writable, XmlSerializer includes it when a row is
        ''' written out.
        ''' </summary>
        <Title("Report Table Cells"),
        Category("Report Row"),
        DisplayName("Cells"),
        Description("The list of Table Cells for the Report Table Row.")>
        Public Property TableCells As ReportTableCells

        <Description("The Report Table Row Background Image."),
        DisplayName("Background Image"),
        Category("Report Row")>
        Public Property BackgroundImage As ReportBackgroundImage
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportBackgroundImage)
            End Set
        End Property

        ''' <summary>
        ''' The name is bracketed because Namespace is a reserved word in Visual Basic; callers may
        ''' write row.Namespace without brackets.
        ''' </summary>
        <TypeConverter(GetType(ReportDataNamespacesList)),
        Description("The Report Item Namespace."),
        Category("Report Data"),
        DisplayName("Namespace")>
        Public Property [Namespace] As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        <Description("The Data Context for the Report Table Row."),
        Category("Report Data"),
        DisplayName("Data Context")>
        Public Property DataContext As ReportDataContext
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportDataContext)
            End Set
        End Property

        ''' <summary>
        ''' Together with DataContext and ContextName this forms the "Report Data" category. The
        ''' enum value chosen here says which of those two properties the row's data should come
        ''' from.
        ''' </summary>
        <Description("The Data Context Source for the Report Item as either a Local Data Context or a Report Shared Named Data Context."),
        Category("Report Data"),
        DisplayName("Context Source")>
        Public Property ContextSource As ReportDataSourceContext.ContextSources
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportDataSourceContext.ContextSources)
            End Set
        End Property

        <Description("The Data Context Name for the Report Item as the Report Shared Data Context."),
        TypeConverter(GetType(ReportDataContextsList)),
        Category("Report Data"),
        DisplayName("Context Name")>
        Public Property ContextName As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        ''' <summary>
        ''' Gets the Report Table Row Table.
        ''' </summary>
        ''' <returns>The Report Table.</returns>
        <XmlIgnore()> <Browsable(False)>
        Public ReadOnly Property ReportTable As ReportTabling
            Get
                Return Nothing
            End Get
        End Property

#End Region

#Region " Methods "

        ''' <summary>
        ''' Set the Report Table Row for the Report Table.
        ''' </summary>
        Public Sub SetTable(ByVal e As ReportTabling)
        End Sub

        ''' <summary>
        ''' Clear the Report Item.
        ''' </summary>
        Public Sub Clear()
        End Sub

        ''' <summary>
        ''' Reports the Report Item Output as a string.
        ''' </summary>
        ''' <returns>The Report Item String.</returns>
        Public Function ToOutput() As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Pre-Build any Report Item Content.
        ''' </summary>
        Public Sub Build()
        End Sub

        ''' <summary>
        ''' SetReport, SetParent, SetNamespace, SetItem and CopyItem override members declared in
        ''' the ReportItemOutput base chain. Code that holds the row as a base type reaches these
        ''' versions.
        ''' </summary>
        Public Overrides Sub SetReport(ByVal Owner As Report)
        End Sub

        Public Overrides Sub SetParent(ByVal Parent As ReportBase)
        End Sub

        Public Overrides Sub SetNamespace(ByVal e As String)
        End Sub

        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase)
        End Sub

        ''' <summary>
        ''' Overload resolution picks this version when the third argument is typed as
        ''' ReportTabling, because that is more specific than Object. A value typed only as Object
        ''' goes to the overload that follows. A fourth argument selects the last overload.
        ''' </summary>
        Public Overloads Sub SetItem(e As Report, p As ReportBase, s As ReportTabling)
        End Sub

        Public Overloads Sub SetItem(e As Report, p As ReportBase, s As Object)
        End Sub

        Public Overloads Sub SetItem(e As Report, p As ReportBase, s As ReportTabling, x As Object)
        End Sub

        ''' <summary>
        ''' The copy is returned typed as ReportBase, so callers cast it back to ReportTableRow when
        ''' they need row members.
        ''' </summary>
        Public Overrides Function CopyItem() As ReportBase
            Return Nothing
        End Function

        ''' <summary>
        ''' Gets the If the Report Item Rule is True.
        ''' </summary>
        ''' <returns>True or False if the Report Item Rule is True.</returns>
        Public Overloads Function RuleToBoolean() As Boolean
            Return True
        End Function

#End Region

    End Class

    ''' <summary>
    ''' The class-level TypeConverter makes the grid route conversion of a whole rule through
    ''' ReportTableRowRulePropertiesConverter, defined further down, instead of the default
    ''' converter.
    ''' </summary>
    <Serializable(), TypeConverter(GetType(ReportTableRowRulePropertiesConverter))> Public Class ReportTableRowRule : Inherits ReportItemRuleBase

#Region " Properties "

        Private mTableName As String
        ''' <summary>
        ''' This field holds the data row the rule is checked against. It is reached only through
        ''' the Protected Friend DataRow property, which limits access to this assembly and derived
        ''' classes.
        ''' </summary>
        Private mDataRow As System.Data.DataRow
        Private mRuleContext As ReportDataTabling.ReportDataTableContexts
        Private mRuleContainer As String
        Private mColumnName As String
        Private mRuleLimit As Integer

        ''' <summary>
        ''' Gets or Sets the Table Name for the Design Time Rule.
        ''' Only used during Design Time to identify the Report Item Table.
        ''' </summary>
        ''' <returns>The Name of the of the Report Table.</returns>
        <Browsable(False)>
        Public Property TableName As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore and Browsable(False) keep the live data row out of saved XML and out of the
        ''' grid. It is runtime-only state, unlike TableName, which is kept for design time.
        ''' </summary>
        <XmlIgnore()> <Browsable(False)>
        Protected Friend Property DataRow As System.Data.DataRow
            Get
                Return Nothing
            End Get
            Set(ByVal Value As System.Data.DataRow)
            End Set
        End Property

        ''' <summary>
        ''' RuleContext, RuleContainer, ColumnName and RuleLimit are grouped under "Report
        ''' Condition" in the grid, so they are edited side by side when a row rule is configured.
        ''' </summary>
        <Description("The Context of the Report Data Row for a Rule."),
        DisplayName("Rule Context"),
        Category("Report Condition")>
        Public Property RuleContext As ReportDataTabling.ReportDataTableContexts
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportDataTabling.ReportDataTableContexts)
            End Set
        End Property

        ''' <summary>
        ''' The container name is edited through ReportDataColumnRuleContextEditor rather than typed
        ''' as free text.
        ''' </summary>
        <Description("The Name of the Rule Container Context of the Report Data Table Row for a Rule."),
        Editor(GetType(ReportDataColumnRuleContextEditor), GetType(UITypeEditor)),
        Category("Report Condition"),
        DisplayName("Rule Container")>
        Public Property RuleContainer As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        ''' <summary>
        ''' Text for the column name goes through ReportDataTableColumnsList in the grid, so the
        ''' name is tied to the columns that list supplies.
        ''' </summary>
        <Description("The Data Column Name used for the Report Row Rule Column Context."),
        DisplayName("Rule Column Name"),
        TypeConverter(GetType(ReportDataTableColumnsList)),
        Category("Report Condition")>
        Public Property ColumnName As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        <Description("The Rule Limit for the Report Data Table Rows. Zero specifies there is no Row Limit."),
        DisplayName("Rule Limit"),
        Category("Report Condition")>
        Public Property RuleLimit As Integer
            Get
                Return 0
            End Get
            Set(ByVal Value As Integer)
            End Set
        End Property

#End Region

#Region " Methods "

        ''' <summary>
        ''' Gets the Report Item Table Row Rule Context.
        ''' </summary>
        ''' <returns>The Table Row Rule Context as a XDM Document Node.</returns>
        Public Function GetRuleContext() As Saxon.Api.XdmNode
            ' The result is a Saxon.Api.XdmNode, the node type of the Saxon XPath/XSLT API, so the
            ' rule context can be queried as XML.
            Return Nothing
        End Function

        ''' <summary>
        ''' Gets the If the Report Item Rule is True.
        ''' </summary>
        ''' <returns>True or False if the Report Item Rule is True.</returns>
        Public Function RuleToBoolean() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Gets the string value of the Report Item Rule.
        ''' </summary>
        ''' <returns>The Report Item Rule String Value.</returns>
        Public Overrides Function ToString() As String
            Return Nothing
        End Function

#End Region

    End Class

    ''' <summary>
    ''' Data Report Engine Report Row Rule Properties Converter Class.
    ''' </summary>
    Public Class ReportTableRowRulePropertiesConverter : Inherits ReportBasePropertiesConverter

#Region " Methods "

        ''' <summary>
        ''' Returning True for every sourceType means the grid treats any incoming value, typed text
        ''' included, as convertible and passes it to ConvertFrom.
        ''' </summary>
        Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Likewise True for every destinationType, so any target the grid asks for goes to
        ''' ConvertTo.
        ''' </summary>
        Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
            Return Nothing
        End Function

        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

            Return Nothing

        End Function

#End Region

    End Class

    ''' <summary>
    ''' Data Report Engine Report Row Rule Editor Class.
    ''' </summary>
    Public Class ReportTableRowRuleEditor : Inherits UITypeEditor

#Region " Methods "

        ''' <summary>
        ''' UITypeEditorEditStyle.None tells the property grid to show neither a drop-down arrow nor
        ''' an ellipsis button, so the grid offers no way to open EditValue for this property.
        ''' </summary>
        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return UITypeEditorEditStyle.None
        End Function

        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

            Return Nothing

        End Function

#End Region

    End Class

    ''' <summary>
    ''' Data Report Engine Report Rows Class.
    ''' </summary>
    <Serializable(), XmlType("ReportTableRows"), XmlRoot("ReportTableRows")> Public Class ReportTableRows : Inherits EngineCollectionBase(Of ReportTableRow)

    End Class

    ''' <summary>
    ''' Data Report Engine Report Table Style Class.
    ''' </summary>
    <Serializable()> Public Class ReportTableStyle : Inherits ReportStyle

#Region " Properties "

        ''' <summary>
        ''' This field backs the Border property. It is the only member ReportTableStyle adds to
        ''' what it inherits from ReportStyle.
        ''' </summary>
        Private mBorder As ReportTableBorder

        ''' <summary>
        ''' Shown under its own "Report Table" category, so the border sits apart from the inherited
        ''' style settings in the grid.
        ''' </summary>
        <Description("The Report Table Border Style."),
        Category("Report Table"),
        DisplayName("Border")>
        Public Property Border As ReportTableBorder
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportTableBorder)
            End Set
        End Property

#End Region

    End Class

End Namespace
