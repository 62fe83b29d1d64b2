' Represents a data column cell of a report data table. Its Name is kept in its own field and
' edited through ReportDataTableColumnsList, so the property grid offers only the names that
' converter loads. Besides the base cell data, it holds value rules and value stylings for both
' the column's values and its total. SetReport and SetNamespace pass the owner report or namespace
' to the base and then to all four collections. SetItem binds only the two styling collections to
' this column, labelled "Values" and "Total", and only when a parent is given.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Xml.Serialization

Namespace DataReportEngine

    ''' <summary>
    ''' Defines the report item object as a <see cref="ReportDataTableDataColumn"/> object.
    ''' </summary>
    <System.Serializable()>
    <System.Xml.Serialization.XmlRoot("ReportDataTableDataColumn")>
    <System.Xml.Serialization.XmlType(TypeName:="ReportDataTableDataColumn")>
    <TypeConverter(GetType(ReportDataTableDataColumnPropertiesConverter))>
    Public Class ReportDataTableDataColumn
        Inherits ReportDataTableCell

        ''' <summary>
        ''' Backing field for Name; nothing else in this class reads it.
        ''' </summary>
        Private ColumnName As String

        ''' <summary>
        ''' The converter turns the Name editor into a drop-down of loaded column names.
        ''' </summary>
        <Category("Report Item")>
        <Description("The Name of the Report Item.")>
        <DisplayName("Name")>
        <Browsable(True)>
        <TypeConverter(GetType(ReportDataTableColumnsList))>
        Public Overrides Property Name As String
            Get
                Return Me.ColumnName
            End Get
            Set(value As String)
                Me.ColumnName = value
            End Set
        End Property

        <DisplayName("Value Rules")>
        <Description("The list of Report Value Rules for the Report Column.")>
        <Category("Report Column")>
        <Title("Report Value Rules")>
        Public Property ValueRules As ReportValueRules

        <Category("Report Column")>
        <Title("Report Total Value Rules")>
        <DisplayName("Total Value Rules")>
        <Description("The list of Report Value Rules for the Report Column Total.")>
        Public Property TotalValueRules As ReportValueRules

        <Category("Report Style")>
        <DisplayName("Value Stylings")>
        <Description("The Value Stylings of the Report Table Column.")>
        <Title("Report Value Stylings")>
        <Size(700, 600)>
        Public Property ValueStylings As ReportDataTableCellValueStylings

        <DisplayName("Total Value Stylings")>
        <Description("The Total Value Stylings of the Report Table Column.")>
        <Title("Report Total Value Stylings")>
        <Size(700, 600)>
        <Category("Report Style")>
        Public Property TotalValueStyles As ReportDataTableCellValueStylings

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The constructor leaves the four collections as Nothing, so they must be assigned before
        ''' this runs, or the first call on them throws a NullReferenceException after the base has
        ''' already been updated.
        ''' </summary>
        Public Overrides Sub SetReport(ByVal Owner As Report)
            MyBase.SetReport(Owner)
            Me.ValueRules.SetReport(Owner)
            Me.TotalValueRules.SetReport(Owner)
            Me.ValueStylings.SetReport(Owner)
            Me.TotalValueStyles.SetReport(Owner)
        End Sub
        Public Overrides Sub SetParent(ByVal Parent As ReportBase)
            MyBase.SetParent(Parent)
        End Sub
        ''' <summary>
        ''' Same order and the same non-null requirement as SetReport.
        ''' </summary>
        Public Overrides Sub SetNamespace(ByVal e As String)
            MyBase.SetNamespace(e)
            Me.ValueRules.SetNamespace(e)
            Me.TotalValueRules.SetNamespace(e)
            Me.ValueStylings.SetNamespace(e)
            Me.TotalValueStyles.SetNamespace(e)
        End Sub

        ''' <summary>
        ''' Parent must be a ReportDataTable: for any other ReportBase type, CType throws an
        ''' InvalidCastException before any styling is bound. With Parent Nothing, nothing is bound.
        ''' </summary>
        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)
            If Not (Parent Is Nothing) Then
                Dim MyTable As ReportDataTable = CType(Parent, ReportDataTable)
                Me.ValueStylings.SetItem(Owner, Me, "Values")
                Me.TotalValueStyles.SetItem(Owner, Me, "Total")
            End If
        End Sub
        ''' <summary>
        ''' Binds exactly as the two-argument overload does, with the same cast requirement on
        ''' Parent.
        ''' </summary>
        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)
            If Not (Parent Is Nothing) Then
                Dim MyTable As ReportDataTable = CType(Parent, ReportDataTable)
                Me.ValueStylings.SetItem(Owner, Me, "Values")
                Me.TotalValueStyles.SetItem(Owner, Me, "Total")
            End If
        End Sub

    End Class

End Namespace
