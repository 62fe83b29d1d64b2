Imports System
Imports System.Data
Namespace DataReportEngine
''' <summary>
''' Represents a Collection of Report Data Table Distinct Columns.
''' </summary>
''' <remarks>The ReportDataTableDistinctColumns class is a CollectionBase class that represents the Report Data Table Distinct Columns collection 
''' and contains a strongly typed collection of ReportDataTableDistinctColumn objects.</remarks>
<Serializable()> _
Public Class ReportDataTableDistinctColumns
    Inherits EngineCollectionBase(Of ReportDataTableDistinctColumn)

    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor to rebuild this collection when it is
    ''' read back as the DistinctColumns property of ReportDataTableDistinct.
    ''' </summary>
    Public Sub New()

    End Sub

#Region "Public Methods"


    ''' <summary>
    ''' Represents the ReportDataTableColumns to an array of String.
    ''' </summary>
    ''' <returns>An array of String containing the Report Data Table Column Names.</returns>
    Public Function ToColumnNames() As String()

    End Function
    ''' <summary>
    ''' Represents the ReportDataTableColumns to an array of String.
    ''' </summary>
    ''' <param name="table">The Data Table.</param>
    ''' <returns>An array of String containing the current Report Data Table Column Names.</returns>
    Public Function ToColumnNames(ByVal table As DataTable) As String()

    End Function

#End Region



End Class
End Namespace
