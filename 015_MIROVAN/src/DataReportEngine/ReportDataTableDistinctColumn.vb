' Holds one distinct column of a report data table. It pairs the column name, picked in the
' property grid from a list converter, with the distinct function to apply to that column.
' ToString joins the two into a single display label.
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Xml.Serialization
Namespace DataReportEngine
''' <summary>
''' Represents a Distinct Column for a Report Data Table.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="ReportDataTableDistinctColumn")> _
<XmlRoot("ReportDataTableDistinctColumn")> _
Public Class ReportDataTableDistinctColumn
    Inherits ReportBaseDataFormat

    ''' <summary>
    ''' Starts as None, the first member of DistinctFunctions, so a new column renders with no
    ''' braces until a function is chosen.
    ''' </summary>
    Private _DistinctFunction As ReportDataTableDistinct.DistinctFunctions


    Public Sub New()

    End Sub

#Region " Interface "

    ''' <summary>
    ''' Represents the Name for the Report Data Table Distinct Column.
    ''' </summary>
    <TypeConverter(GetType(ReportDataTableColumnsList))> _
    <DisplayName("Column Name")> _
    <Description("The Name of the Report Data Table Column.")> _
    <Category("Report Data")> _
   Public Overrides Property Name() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property


#End Region

#Region " Public Interface "

    ''' <summary>
    ''' Represents the Distinct Function for the Report Data Table Distinct Column.
    ''' </summary>
    <Description("The Data Table Column Distinct Function.")> _
    <DisplayName("Distinct Function")> _
    <Category("Report Data")> _
    Public Property DistinctFunction() As ReportDataTableDistinct.DistinctFunctions
        Get
            Return Me._DistinctFunction

        End Get
        Set(ByVal value As ReportDataTableDistinct.DistinctFunctions)
            Me._DistinctFunction = value
        End Set
    End Property

#End Region

#Region " Public Methods "

    Public Overrides Function ToString() As String
        Dim distinctFunction As String = ""


        ' None is left out so a plain column shows as its bare name. Any other function is
        ' appended in braces: Name "Amount" with Sum gives "Amount{Sum}", and with Count gives
        ' "Amount{Count}".
        If (Me._DistinctFunction <> ReportDataTableDistinct.DistinctFunctions.None) Then
            distinctFunction = "{" + Me._DistinctFunction.ToString() + "}"
        End If

        Return Me.Name + distinctFunction

    End Function

#End Region


End Class
End Namespace
