' Lists the option values for grouping, aggregating, sorting and naming the kind of database
' object.
Imports System
Imports System.Web

Namespace DataAssetEngine

    Public Enum GroupByExtension As Integer
        None = 0
        Cube = 1
        Rollup = 2
        All = 3
    End Enum

    Public Enum GroupingAggregate As Integer
        GroupBy = 0
        Sum = 1
        Avg = 2
        Min = 3
        Max = 4
        Count = 5
        ''' <summary>
        ''' Each Distinct member is its plain aggregate plus 5: Sum = 1 gives SumDistinct = 6, and
        ''' Count = 5 gives CountDistinct = 10.
        ''' </summary>
        SumDistinct = 6
        AvgDistinct = 7
        MinDistinct = 8
        MaxDistinct = 9
        CountDistinct = 10
        StDev = 11
        StDevP = 12
        Var = 13
        VarP = 14
    End Enum

    Public Enum Sort As Integer
        NoSort = 0
        Ascending = 1
        Descending = 2
    End Enum

    Public Enum TableType As Integer
        None = 0
        Table = 1
        View = 2
        Procedure = 3
        System = 4
    End Enum

End Namespace
