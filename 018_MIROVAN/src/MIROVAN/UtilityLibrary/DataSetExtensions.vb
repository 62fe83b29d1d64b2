' Declares a pivoting utility built around DataTable and the PivotFunction choice list. Two public
' PivotData overloads take a source table, two strings, a PivotFunction, an Int32 and a list of
' column names, and return a DataTable. Private helpers take a string array, a table with a
' PivotFunction, or an Object array each. Two Shared members can be called without an instance.
Imports System.Data.OleDb
Imports System.Runtime.CompilerServices
Imports System.Management

Namespace MIROVAN.UtilityLibrary
Public Class DataSetExtensions

    ''' <summary>
    ''' Members are numbered from 0 in declaration order, so None is 0, which is also what an unset
    ''' PivotFunction holds, and Entropy is 19; reordering or inserting members changes any stored
    ''' numeric values.
    ''' </summary>
    Enum PivotFunction
        None
        Sum
        Subtract
        Average
        Average_Non_Zero
        Count
        Max
        Min
        First
        Last
        Exists
        Diff_First
        Diff_Last
        Range
        StdDev
        Variance
        Geometric_Mean
        Mode
        RMS
        Entropy
    End Enum

    ''' <summary>
    ''' ParamArray lets callers list column names as separate arguments or pass one String array;
    ''' with no names given it receives a zero-length array rather than Nothing.
    ''' </summary>
    Public Function PivotData(
        ByVal e As DataTable,
        ByVal p As String,
        ByVal s As String,
        ByVal x As PivotFunction,
        ByVal y As Int32,
        ByVal ParamArray ColumnFields() As String) As DataTable

    End Function

    ''' <summary>
    ''' VB picks this overload when a Boolean follows the Int32; the brackets around the name are
    ''' needed because As is a keyword.
    ''' </summary>
    Public Function PivotData(
        ByVal e As DataTable,
        ByVal p As String,
        ByVal s As String,
        ByVal x As PivotFunction,
        ByVal y As Int32,
        ByVal [as] As Boolean,
        ByVal ParamArray columnFields() As String) As DataTable

    End Function

    Private Function NormalizeColumnFields(ByVal e As String()) As String()

    End Function

    Private Function ComputePivotValue(
        ByVal e As DataTable,
        ByVal p As String,
        ByVal s As String,
        ByVal x As PivotFunction) As Object

    End Function

    Private Function AggregateSum(ByVal e() As Object) As Object

    End Function

    Private Function AggregateSubtract(ByVal e() As Object) As Object

    End Function

    Private Function AggregateAverage(ByVal e() As Object) As Object

    End Function

    Private Function AggregateAverageNonZero(ByVal e() As Object) As Object

    End Function

    Private Function AggregateCount(ByVal e() As Object) As Object

    End Function

    Private Function AggregateMax(ByVal e() As Object) As Object

    End Function

    Private Function AggregateMin(ByVal e() As Object) As Object

    End Function

    Private Function AggregateFirst(ByVal e() As Object) As Object

    End Function

    Private Function AggregateLast(ByVal e() As Object) As Object

    End Function

    Private Function AggregateExists(ByVal e() As Object) As Object

    End Function

    Private Function AggregateDiffFirst(ByVal e() As Object) As Object

    End Function

    Private Function AggregateDiffLast(ByVal e() As Object) As Object

    End Function

    Private Function AggregateRange(ByVal e() As Object) As Object

    End Function

    Private Function AggregateStdDev(ByVal e() As Object) As Object

    End Function

    Private Function AggregateVariance(ByVal e() As Object) As Object

    End Function

    Private Function AggregateGeometricMean(ByVal e() As Object) As Object

    End Function

    Private Function AggregateMode(ByVal e() As Object) As Object

    End Function

    ''' <summary>
    ''' Being Shared, it cannot reach instance state.
    ''' </summary>
    Private Shared Function TransformValue(ByVal e As Double) As Double

    End Function

    ''' <summary>
    ''' With no access modifier, this Shared function is Public.
    ''' </summary>
    Shared Function GetUnicodeFormattedColumnName(ByVal e As String) As String

    End Function

End Class

End Namespace
