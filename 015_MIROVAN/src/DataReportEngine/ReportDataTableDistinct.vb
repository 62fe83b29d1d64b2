Imports System
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.Xml.Serialization
Namespace DataReportEngine
''' <summary>
''' Represents a Distinct Column Report Data Table.
''' </summary>
<Serializable()> _
<Editor(GetType(ReportDataTableDistinctEditor), GetType(UITypeEditor))> _
<TypeConverter(GetType(ReportDataTableDistinctPropertiesConverter))> _
<XmlRoot("ReportDataTableDistinct")> _
<XmlType(TypeName:="ReportDataTableDistinct")> _
Public Class ReportDataTableDistinct
    Inherits ReportItemRuleBase

    ''' <summary>
    ''' These backing fields start at their type defaults. _DistinctFunction starts at None and
    ''' _DistinctType at None (0) until a setter assigns them.
    ''' </summary>
    Private _DistinctFunction As DistinctFunctions
    Private _DistinctColumn As String
    ''' <summary>
    ''' Holds a combination of DistinctTypes flags, not a single choice. Function Or Columns is
    ''' stored as 3.
    ''' </summary>
    Private _DistinctType As DistinctTypes
    Private _DistinctColumns As ReportDataTableDistinctColumns
    Private _DistinctView As Boolean


    Public Sub New()

    End Sub

#Region " Enumerations "


    ''' <summary>
    ''' Represents the Possible Distinct Functions of a Data Column on the Report Data Table.
    ''' </summary>
    Public Enum DistinctFunctions

        ''' <summary>
        ''' Members take implicit values by position, with None as 0 and CSVD as 13. Inserting a
        ''' member in the middle renumbers every later one, so any stored number would map to a
        ''' different function.
        ''' </summary>
        None
        ''' <summary>
        ''' XmlSerializer writes enum members by name, so renaming a member stops saved reports from
        ''' reading back. Adding a new name is harmless.
        ''' </summary>
        Sum
        Average
        Average_Non_Zero
        Count
        Max
        Min
        First
        Last
        Exists
        Unique
        RMS
        CSV
        CSVD

    End Enum
    ''' <summary>
    ''' Represents the Possible Distinct Types on the Report Data Table.
    ''' </summary>
    <Flags()> _
    Public Enum DistinctTypes

        ''' <summary>
        ''' Flags values must stay powers of two so that every combination decodes uniquely. With
        ''' Function = 1 and Columns = 2, the value 3 means both, and a new member should take 4.
        ''' None must remain 0 because it is the empty set.
        ''' </summary>
        None = 0
        ''' <summary>
        ''' The brackets are needed because Function is a Visual Basic keyword. The member name is
        ''' still Function for ToString and XML.
        ''' </summary>
        [Function] = 1
        Columns = 2

    End Enum


#End Region


#Region " Interface "

    ''' <summary>
    ''' Represents the Distinct Type for the Report Data Table.
    ''' </summary>
    <Category("Report Data")> _
    <Description("The Distinct Type for the Report Data Table.")> _
    <Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor))> _
    <DisplayName("Distinct Type")> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Property DistinctType() As DistinctTypes

        Get

        End Get
        Set(ByVal e As DistinctTypes)


        End Set

    End Property

    ''' <summary>
    ''' Represents the Distinct Function for the Data Column on the Report Data Table.
    ''' </summary>
    <Category("Report Data")> _
    <Description("The Distinct Function for the Data Column on the Report Data Table.")> _
    <DisplayName("Function")> _
    Public Property DistinctFunction() As DistinctFunctions

        Get

        End Get
        Set(ByVal e As DistinctFunctions)


        End Set

    End Property


    ''' <summary>
    ''' Represents the Distinct When Column Name.
    ''' </summary>
    <Category("Report Data")> _
    <Description("The Data Column Name for the Distinct Function on the Report Data Table.")> _
    <TypeConverter(GetType(ReportDataTableColumnsList))> _
    <DisplayName("Column Name")> _
    Public Property ColumnName() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)

        End Set
    End Property


    ''' <summary>
    ''' Represents the Distinct Column Group on the Report Data Table.
    ''' </summary>
    <Category("Report Data")> _
    <Description("The Data Columns Distinct View on the Data Table.")> _
    <DisplayName("Distinct View")> _
    Public Property DistinctView() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property


    ''' <summary>
    ''' Represents the Distinct Data Columns for the Report Data Table.
    ''' </summary>
    <Title("Distinct Data Columns")> _
    <Category("Report Data")> _
    <Description("The Distinct Data Columns for the Report Data Table.")> _
    <DisplayName("Distinct Columns")> _
    Public Property DistinctColumns() As ReportDataTableDistinctColumns
        Get
            Return Nothing
        End Get
        Set(ByVal value As ReportDataTableDistinctColumns)

        End Set
    End Property


#End Region

#Region " Public Interface "

    ''' <summary>
    ''' Returns the Empty Status or Condition of the Report Data Distinct.
    ''' </summary>
    <Browsable(False)> _
    <XmlIgnore()> _
    Public ReadOnly Property IsEmpty() As Boolean
        Get
            Return True
        End Get
    End Property


#End Region

#Region " Public Methods "


    ''' <summary>
    ''' Sets the Report Data Table Distinct ot the specified Report.
    ''' </summary>
    ''' <param name="value">The Report the Report Data Table Distinct is to be set to.</param>
    Public Overrides Sub SetReport(ByVal value As Report)
    End Sub
    ''' <summary>
    ''' Sets the Report Data Table Distinct ot the specified Parent.
    ''' </summary>
    ''' <param name="value">The Report Base the Report Data Table Distinct is to be set to.</param>
    Public Overrides Sub SetParent(ByVal value As ReportBase)
    End Sub
    ''' <summary>
    ''' Sets the Report Data Table Distinct ot the specified Namespace.
    ''' </summary>
    ''' <param name="value">The Namespace the Report Data Table Distinct is to be set to.</param>
    Public Overrides Sub SetNamespace(ByVal value As String)
    End Sub
    ''' <summary>
    ''' Sets the Report Data Table Distinct using a Report and Parent Report Base.
    ''' </summary>
    ''' <param name="report">The Report the Report Data Table Distinct is to be set to.</param>
    ''' <param name="parent">The Report Base the Report Data Table Distinct is to be set to.</param>
    ''' <remarks>This method sets the Distinct Report and Parent Report Base.</remarks>
    Public Overrides Sub SetItem(ByVal report As Report, ByVal parent As ReportBase)
    End Sub
    ''' <summary>
    ''' Sets the Report Data Table Distinct using a Report, Parent Report Base and Namespace.
    ''' </summary>
    ''' <param name="report">The Report the Report Data Table Distinct is to be set to.</param>
    ''' <param name="parent">The Report Base the Report Data Table Distinct is to be set to.</param>
    ''' <param name="nameSpace">The Namespace Report the Report Data Table Distinct is to be set to.</param>
    ''' <remarks>This method sets the Distinct Report, Parent Report Base and XmlNamespace.</remarks>
    Public Overrides Sub SetItem(ByVal report As Report, ByVal parent As ReportBase, ByVal [nameSpace] As Object)
    End Sub


#End Region


End Class
End Namespace
