''' <summary>
''' Declares four enumerations with implicit values counting up from zero, covering object kinds,
''' sort order, aggregate functions and GROUP BY extensions.
''' </summary>
Public Enum TableType : None : Table : View : Procedure : [System] : End Enum
Public Enum Sort : NoSort : Ascending : Descending : End Enum
Public Enum GroupingAggregate : GroupBy : Sum : Avg : Min : Max : Count : SumDistinct : AvgDistinct : MinDistinct : MaxDistinct : CountDistinct : StDev : StDevP : Var : VarP : End Enum
Public Enum GroupByExtension : None : Cube : Rollup : All : End Enum
