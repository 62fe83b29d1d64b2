'Last Updated:     02/08/2019

Imports System.ComponentModel
Imports System.Web
Imports MIROVAN.DataReportEngine.HTML.StyleExtensions

Namespace DataReportEngine

    ''' <summary>
    ''' Describes the XML Root and Type for a Report Table Item within the Reporting Engine.
    ''' </summary>
    <Serializable()>
    <System.Xml.Serialization.XmlRoot("ReportTabling")>
    <System.Xml.Serialization.XmlType(TypeName:="ReportTabling")>
    Public Class ReportTabling
        Inherits ReportTableBase


#Region " Declarations "

        Private sRowLimit As Integer
        Private bShowHeader As Boolean
        Private bShowFooter As Boolean

        ''' <summary>
        ''' Protected Friend means derived types and any code in this assembly can read and set this
        ''' flag, not only this class.
        ''' </summary>
        Protected Friend IsAltRow As Boolean
        Private sTableRows As ReportTableRows

        Private sMaxOnPage As Integer    ' The maximum number of rows 
        Private sTotalOnPage As Boolean ' Total number of rows on Page

        ' The XSLT Output
        Private sLineBreaks As HTML.LineBreaks

#End Region

#Region " Constructors "

#Region " Shared Methods "

#Region " Properties "

        ''' <summary>
        ''' Always True and backed by no field, so every table counts as row-styled whatever its
        ''' other settings are.
        ''' </summary>
        Protected Friend ReadOnly Property RowStylingOn As Boolean
            Get
                Return True
            End Get
        End Property
        ''' <summary>
        ''' Always True, like RowStylingOn, so alternating-row styling counts as on for every table.
        ''' </summary>
        Protected Friend ReadOnly Property AltRowStylingOn As Boolean
            Get
                Return True
            End Get
        End Property

#End Region

#End Region

#End Region

#Region " Properties "

        ''' <summary>
        ''' Get / Sets the List of Table Rows for the Report Table Item
        ''' </summary>
        <Category("Report Table")>
        <Description("The list of Table Rows for the Report Table.")>
        <DisplayName("Rows")>
        <Title("Report Table Rows")>
        Public Property TableRows As ReportTableRows

        ''' <summary>
        ''' Get / Sets the Maximum Rows for the Report Table Item as an Integer
        ''' </summary>
        <Category("Report Table")>
        <Description("The Maximum number of Rows to display on the Report Table.")>
        <DisplayName("Row Limit")>
        Public Property RowLimit As Integer
            Get
                Return 0
            End Get
            Set(value As Integer)
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the Sortable option for the Report Table Item as a Boolean
        ''' </summary>
        <Category("Report Table")>
        <Description("The Report Table as Sortable in HTML view.")>
        <DisplayName("Sortable")>
        Public Property Sortable As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the Namespace of the Report Table Item.
        ''' </summary>
        <Category("Report Data")>
        <TypeConverter(GetType(ReportDataNamespacesList))>
        <Description("The Report Item Namespace.")>
        <DisplayName("Namespace")>
        Public Property [Namespace] As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the Data Context of the Report Table Item.
        ''' </summary>
        <DisplayName("Data Context")>
        <Category("Report Data")>
        <Description("The Data Context for the Report Table.")>
        Public Property DataContext As ReportDataContext
            Get
                Return Nothing
            End Get
            Set(value As ReportDataContext)
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the Data Context Source of the Report Table Item.
        ''' </summary>
        <DisplayName("Context Source")>
        <Category("Report Data")>
        <Description("The Data Context Source for the Report Item as either a Local Data Context or a Report Shared Named Data Context.")>
        Public Property ContextSource As ReportDataSourceContext.ContextSources
            Get
                ' The property is an enum, so Nothing here is the zero value of ContextSources
                ' rather than a null reference.
                Return Nothing
            End Get
            Set(value As ReportDataSourceContext.ContextSources)
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the Data Context Name of the Report Table Item.
        ''' </summary>
        <DisplayName("Context Name")>
        <Category("Report Data")>
        <Description("The Data Context Name for the Report Item as the Report Shared Data Context.")>
        <TypeConverter(GetType(ReportDataContextsList))>
        Public Property ContextName As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the Build Option for the Report Table Item.
        ''' </summary>
        <Category("Report Output")>
        <RefreshProperties(RefreshProperties.All)>
        <DisplayName("Build Option")>
        <Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))>
        <Description("The Build Option for the Report Item. The Report Item can be Included in the HTML and / or PDF Builds.")>
        Public Property BuildOption As ReportBaseOutput.BuildOptions
            Get
                ' Nothing converts to the BuildOptions zero value, which has no flag bits set, so
                ' neither HTML nor PDF is selected.
                Return Nothing
            End Get
            Set(value As ReportBaseOutput.BuildOptions)
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the LineBreak Option for the Report Table Item.
        ''' </summary>
        <Category("Report Output")>
        <Description("The Line Break option for the Report Item.")>
        <DisplayName("Line Break")>
        <Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))>
        <RefreshProperties(RefreshProperties.All)>
        Public Property LineBreak As HTML.LineBreaks
            Get
                ' Nothing converts to the LineBreaks zero value, which has no flag bits set.
                Return Nothing
            End Get
            Set(value As HTML.LineBreaks)
            End Set
        End Property

        ''' <summary>
        ''' Returns the Report Item Editor for the Report Item
        ''' </summary>
        ''' <returns></returns>
        <Category("Report Item")>
        <Description("The Report Properties Page Editor for the Report Item."),
         DisplayName("Editor")>
        <Editor(GetType(ReportItemEditor), GetType(System.Drawing.Design.UITypeEditor))>
        <Xml.Serialization.XmlIgnore()>
        Public Property Editor As ReportTabling
            Get
                ' The XmlIgnore above keeps this designer hook out of the saved report XML. It
                ' exists so the grid shows an Editor row that opens ReportItemEditor.
                Return Nothing
            End Get
            Set(value As ReportTabling)
            End Set
        End Property

#End Region

#Region " Methods "

        ''' <summary>
        ''' Clears the Report Type Item.
        ''' </summary>
        Public Sub Clear()

        End Sub

        Public Sub LoadData()

        End Sub

        ''' <summary>
        ''' Returns Nothing, not an empty string, so a caller that uses a member of the result must
        ''' test for Nothing first.
        ''' </summary>
        Public Function ToOutput() As String

            Return Nothing

        End Function

        ''' <summary>
        ''' Builds the Report Table Item output.
        ''' </summary>
        Public Sub Build()

        End Sub

        ''' <summary>
        ''' Gets / Set the Report Item Parent to the specified Report Collection
        ''' </summary>
        ''' <param name="Owner"></param>
        Public Overrides Sub SetReport(Owner As Report)

        End Sub

        ''' <summary>
        ''' Gets / Sets the Report Item Parent
        ''' </summary>
        ''' <param name="Parent"></param>
        Public Overrides Sub SetParent(Parent As ReportBase)

        End Sub

        ''' <summary>
        ''' Gets / Sets the Report Table Item to the specified Report Collection and Report Base as Parent
        ''' </summary>
        ''' <param name="Owner"></param>
        ''' <param name="Parent"></param>
        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase)

        End Sub

        ''' <summary>
        ''' Gets / Sets the Report Table Item to the specified Report Collection and Report Base as Parent and Object as State
        ''' </summary>
        ''' <param name="Owner"></param>
        ''' <param name="Parent"></param>
        ''' <param name="contextItem"></param>
        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase, contextItem As Object)

        End Sub

        ''' <summary>
        ''' Converts a Report Rule to a Boolean value
        ''' </summary>
        ''' <returns></returns>
        Public Overloads Function RuleToBoolean() As Boolean

            ' Always True, so any rule check made through this overload passes.
            Return True

        End Function

#End Region

    End Class

End Namespace
