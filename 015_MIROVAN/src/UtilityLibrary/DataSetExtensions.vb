Imports System.Data.Common
Imports System.Data

Namespace UtilityLibrary
    ''' <summary>
    ''' Builds pivot tables from a DataTable. No state is kept between calls, so one instance can
    ''' serve any number of pivots.
    ''' </summary>
    Public Class DataSetExtensions
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Pivot a Data Table based on the column fields
        ''' </summary>
        ''' <param name="sourceTable">The table that should be pivoted</param>
        ''' <param name="xColumn">The column that will be used as the X axis of the pivot table</param>
        ''' <param name="yColumn">The column that will be used as the Y axis of the pivot table</param>
        ''' <param name="[Function]">This is the function to be applied if multiple rows fall in the same pivot intersection</param>
        ''' <param name="ColumnFields">The value columns</param>
        Public Function PivotData(ByVal sourceTable As System.Data.DataTable, ByVal xColumn As String, ByVal yColumn As String, ByVal [Function] As PivotFunction, ByVal decimals As Integer, ByVal ParamArray ColumnFields As String()) As DataTable
            ' Value columns are named exactly after the y values because hide_Blank_Column_Header
            ' is passed as False.
            Return PivotData(sourceTable, xColumn, yColumn, [Function], decimals, False, ColumnFields)
        End Function

        ''' <summary>
        ''' The result has one leading column of distinct x values, named by the first column field,
        ''' then one column per distinct y value. Rows and columns follow the order in which each
        ''' value first appears in the source.
        ''' </summary>
        Public Function PivotData(ByVal sourceTable As System.Data.DataTable, ByVal xColumn As String, ByVal yColumn As String, ByVal [Function] As PivotFunction, ByVal decimals As Integer, ByVal hide_Blank_Column_Header As Boolean, ByVal ParamArray columnFields As String()) As DataTable
            Dim pivotResult As New DataTable()
            Dim columns As String() = columnFields
            ' With no column fields the leading column is named "Columns". Otherwise only the
            ' first field is used as its name.
            columns = FixColumns(columns)

            Dim uniqueX As New List(Of String)
            Dim uniqueY As New List(Of String)

            ' Cache entries in the source data source
            For Each row As DataRow In (From [rowData] As DataRow In sourceTable)
                ' A DBNull in either axis column aborts the whole pivot with an
                ' ApplicationException, and no partial table is returned.
                If IsDBNull(row(xColumn)) Then
                    Throw New ApplicationException("NULL value not allowed in pivot column.")
                End If
                ' Keys are compared as strings, so the integer 1 and the text "1" share one row or
                ' column.
                Dim x As String = CType(row(xColumn), String)

                If IsDBNull(row(yColumn)) Then
                    Throw New ApplicationException("NULL value not allowed in value column.")
                End If
                Dim y As String = CType(row(yColumn), String)
                If (Not uniqueX.Contains(x)) Then
                    uniqueX.Add(x)
                End If
                If (Not uniqueY.Contains(y)) Then
                    uniqueY.Add(y)
                End If
            Next

            ' Set up columns
            pivotResult.Columns.Add(New DataColumn(columns(0), sourceTable.Columns([xColumn]).DataType))
            ' When True, every value column name gets a leading space, so y value "A" becomes
            ' column " A". Cells must be written under the same prefixed name.
            Dim blank_Columns_Header As String = ""
            If (hide_Blank_Column_Header) Then
                blank_Columns_Header = " "
            End If
            For Each y As String In uniqueY
                ' Cells are filled with strings, so value columns are typed as String.
                pivotResult.Columns.Add(New DataColumn(blank_Columns_Header & y, GetType(String)))
            Next

            ' Set up column rows
            For Each x As String In uniqueX
                Dim newRow As DataRow = pivotResult.NewRow()
                newRow(columns(0)) = x
                For Each y As String In uniqueY
                    'Select All Data Rows based on the x and y values
                    Dim cellTable As DataTable = sourceTable.Clone()
                    For Each srcRow As DataRow In sourceTable.Rows
                        If CType(srcRow(xColumn), String) = x AndAlso CType(srcRow(yColumn), String) = y Then cellTable.ImportRow(srcRow)
                    Next
                    ' The value column is the first column field, passed in the x column slot;
                    ' without one in the table, the x column's own values are used.
                    Dim result As Object = GetValue(cellTable, If(sourceTable.Columns.Contains(columns(0)), columns(0), xColumn), yColumn, [Function])
                    'Convert the result to number (decimal) for easy decimals
                    Dim preResult As String = ""
                    Try
                        ' Decimal rounding goes to the even midpoint, so 2.345 with decimals 2 is
                        ' stored as the text "2.34". A Nothing result converts to 0 here. If
                        ' decimals is outside 0 to 28, or the result is not numeric, this throws
                        ' and the Catch runs.
                        preResult = Math.Round(CType(result, Decimal), decimals)
                    Catch
                        ' Text results, such as "Y" from Exists or concatenated text from Sum, are
                        ' stored unrounded.
                        preResult = result.ToString
                    End Try
                    newRow(blank_Columns_Header & y) = preResult
                Next


                pivotResult.Rows.Add(newRow)
            Next

            ' Every added row is marked Unchanged, so GetChanges on the result reports nothing
            ' from the build itself.
            pivotResult.AcceptChanges()

            Return pivotResult
        End Function

        ' Ensure pivot column has a value
        Private Function FixColumns(ByVal columns As String()) As String()
            If columns.Length = 0 Then
                Return New String() {"Columns"}
            ElseIf columns.Length = 1 Then
                Return columns
            Else
                Return columns
            End If
        End Function


        ''' <summary>
        ''' PivotFunction.None, or any value without a case, gives "". A numeric result comes back
        ''' as Decimal, and IsNumeric also accepts numeric text such as "12". A numeric zero skips
        ''' both Returns and yields Nothing, which PivotData turns back into 0.
        ''' </summary>
        Private Function GetValue(ByVal dt As System.Data.DataTable, ByVal xColumn As String, ByVal yColumn As String, ByVal [Function] As PivotFunction) As Object
            Dim Result As Object
            Select Case [Function]
                Case PivotFunction.Sum
                    'Select and Put the Data into Array
                    Result = GetSumRows(dt, xColumn, yColumn)
                Case PivotFunction.Subtract
                    Result = GetSubtractRows(dt, xColumn, yColumn)
                Case PivotFunction.Average
                    Result = GetAverageRows(dt, xColumn, yColumn)
                Case PivotFunction.Average_Non_Zero
                    Result = GetAverageNonZeroRows(dt, xColumn, yColumn)
                Case PivotFunction.Count
                    Result = GetCountRows(dt, xColumn, yColumn)
                Case PivotFunction.Max
                    Result = GetMaxRows(dt, xColumn, yColumn)
                Case PivotFunction.Min
                    Result = GetMinRows(dt, xColumn, yColumn)
                Case PivotFunction.First
                    Result = GetFirstRow(dt, xColumn, yColumn)
                Case PivotFunction.Last
                    Result = GetLastRow(dt, xColumn, yColumn)
                Case PivotFunction.Exists
                    Result = GetExistsOneRow(dt, xColumn, yColumn)
                Case PivotFunction.Diff_Last
                    Result = GetDiffLastRows(dt, xColumn, yColumn)
                Case PivotFunction.Diff_First
                    Result = GetDiffFirstRows(dt, xColumn, yColumn)
                Case PivotFunction.Range
                    Result = GetRangeRows(dt, xColumn, yColumn)
                Case PivotFunction.StdDev
                    Result = GetStdDevRows(dt, xColumn, yColumn)
                Case PivotFunction.Variance
                    Result = GetVarianceRows(dt, xColumn, yColumn)
                Case PivotFunction.Geometric_Mean
                    Result = GetGMeanRows(dt, xColumn, yColumn)
                Case PivotFunction.Mode
                    Result = GetModeRows(dt, xColumn, yColumn)
                Case PivotFunction.RMS
                    Result = GetRMSRows(dt, xColumn, yColumn)
                Case PivotFunction.Entropy
                    Result = GetEntropyRows(dt, xColumn, yColumn)
                Case Else
                    Result = ""
            End Select
            If (IsNumeric(Result)) Then
                If CDec(Result) = 0 Then
                Else
                    Return CDec(Result)
                End If
            Else
                Return Result
            End If

        End Function

        'Function that returns the sum of rows
        Private Function GetSumRows(ByVal dt As DataTable, ByVal xColumn As String, ByVal yColumn As String) As Object
            Dim results() As Object = GetArraysLcl(dt, xColumn, yColumn)
            ' The total starts numeric and switches to text at the first non-numeric item. Items
            ' 1, 2, "a" give "3a", and a leading "a" gives "0a".
            Dim Result As Object = 0.0
            For Each items As Object In results
                If (IsNumeric(items)) Then
                    Result = CDec(Result) + CDec(items)
                Else
                    Result = Result & items.ToString
                End If
            Next
            Return Result
        End Function

        'Function that returns the difference of rows
        Private Function GetSubtractRows(ByVal dt As DataTable, ByVal xColumn As String, ByVal yColumn As String) As Object
            Dim results() As Object = GetArraysLcl(dt, xColumn, yColumn)
            ' Every later item is subtracted from the first, so 10, 3, 2 give 5. An item is
            ' skipped only when it is the same object as the first. An empty match throws
            ' IndexOutOfRangeException.
            Dim Result As Object = results(0)
            For Each items As Object In results
                If items Is results(0) Then Continue For
                If (IsNumeric(items)) Then
                    Result = CDec(Result) - CDec(items)
                Else
                    Result = Result & items.ToString
                End If
            Next
            Return Result
        End Function

        'Function that returns the average of rows
        Private Function GetAverageRows(ByVal dt As DataTable, ByVal xColumn As String, ByVal yColumn As String) As Object
            Dim results() As Object = GetArraysLcl(dt, xColumn, yColumn)
            Dim Result As Object = 0.0
            For Each items As Object In results
                If (IsNumeric(items)) Then
                    Result = CDec(Result) + CDec(items)
                Else
                    Result = Result & items.ToString
                End If
            Next
            If IsNumeric(Result) AndAlso results.Length > 0 Then
                ' The divisor is the number of matched items, so items 4 and 6 give 5. No items
                ' give 0.
                Return CDec(Result) / CDec(results.Length)
            Else
                Return Result
            End If
        End Function

        'Function that returns the average of Non-Zero rows
        Private Function GetAverageNonZeroRows(ByVal dt As DataTable, ByVal xColumn As String, ByVal yColumn As String) As Object
            Dim results() As Object = GetArraysLcl(dt, xColumn, yColumn)
            Dim Result As Object = 0.0
            ' Zeros add nothing and are not counted, so 0, 4, 8 give 12 / 2 = 6.
            Dim totalCount As Decimal = 0
            For Each items As Object In results
                Dim v As Decimal = 0
                If (IsNumeric(items)) Then
                    v = CDec(items)
                    If v = 0 Then
                    Else
                        totalCount += 1
                    End If
                    Result = CDec(Result) + v
                Else
                    Result = Result & items.ToString
                End If
            Next
            If IsNumeric(Result) Then
                ' A zero total returns 0 before dividing, so a totalCount of zero is never used as
                ' a divisor.
                If Result = 0 Then
                    Return 0
                Else
                    Return CDec(Result) / totalCount
                End If

            Else
                Return Result
            End If
        End Function

        'Function that returns the count of rows
        Private Function GetCountRows(ByVal dt As DataTable, ByVal xColumn As String, ByVal yColumn As String) As Object
            Dim results() As Object = GetArraysLcl(dt, xColumn, yColumn)
            Dim count As Integer = 0
            For Each items As Object In results
                ' Nothing and empty text are not counted. Any other item, including 0, counts
                ' once.
                If String.IsNullOrEmpty(items) Then
                Else
                    count += 1
                End If
            Next
            Return count
        End Function


        'Function that returns the Max of rows
        Private Function GetMaxRows(ByVal dt As DataTable, ByVal xColumn As String, ByVal yColumn As String) As Object
            Dim results() As Object = GetArraysLcl(dt, xColumn, yColumn)
            ' An empty match returns Nothing, and a Nothing item lets the next item seed the
            ' result.
            Dim Result As Object = Nothing
            For Each objData As Object In results
                If Result Is Nothing Then
                    Result = objData
                Else
                    'Check if the objValue is an Integer or Float
                    If IsNumeric(objData) Then
                        'Only perform this if the Result is also an Integer or Float
                        If IsNumeric(Result) Then
                            'Convert to Float AFTER we know we can do the conversion
                            Dim resultNumber As Double = CDbl(Result)
                            ' Numbers compare as Double and the winner is stored as Double. A
                            ' numeric item is ignored while the running result is text.
                            Dim itemNumber As Double = CDbl(objData)
                            If resultNumber < itemNumber Then
                                Result = itemNumber
                            End If
                        End If
                    Else
                        'If the objValue is not a Integer or Float compare it as text or a date
                        Dim strString As Object = objData
                        ' String.CompareTo is culture-sensitive and dates compare in time order.
                        ' The item must be of the running result's type, or CompareTo throws.
                        If DirectCast(Result, System.IComparable).CompareTo(strString) < 0 Then
                            Result = strString
                        End If
                    End If
                End If
            Next
            Return Result
        End Function

        'Function that returns the Min of rows
        Private Function GetMinRows(ByVal dt As DataTable, ByVal xColumn As String, ByVal yColumn As String) As Object
            Dim results() As Object = GetArraysLcl(dt, xColumn, yColumn)
            ' This works like GetMaxRows with the comparisons reversed, and the same seeding and
            ' casting rules apply.
            Dim Result As Object = Nothing
            For Each objData As Object In results
                If Result Is Nothing Then
                    Result = objData
                Else
                    'Check if the objValue is an Integer or Float
                    If IsNumeric(objData) Then
                        'Only perform this if the Result is also an Integer or Float
                        If IsNumeric(Result) Then
                            'Convert to Float AFTER we know we can do the conversion
                            Dim resultNumber As Double = CDbl(Result)
                            Dim itemNumber As Double = CDbl(objData)
                            If resultNumber > itemNumber Then
                                Result = itemNumber
                            End If
                        End If
                    Else
                        'If the objValue is not a Integer or Float compare it as text or a date
                        Dim strString As Object = objData
                        If DirectCast(Result, System.IComparable).CompareTo(strString) > 0 Then
                            Result = strString
                        End If
                    End If
                End If
            Next
            Return Result
        End Function

        'Function that returns the First of rows
        Private Function GetFirstRow(ByVal dt As DataTable, ByVal xColumn As String, ByVal yColumn As String) As Object
            Dim results() As Object = GetArraysLcl(dt, xColumn, yColumn)
            ' An empty match throws IndexOutOfRangeException.
            Return results(0)
        End Function

        'Function that returns the Last of rows
        Private Function GetLastRow(ByVal dt As DataTable, ByVal xColumn As String, ByVal yColumn As String) As Object
            Dim results() As Object = GetArraysLcl(dt, xColumn, yColumn)
            Return results(results.Length - 1)
        End Function

        'Function that returns whether at least one row exists
        Private Function GetExistsOneRow(ByVal dt As DataTable, ByVal xColumn As String, ByVal yColumn As String) As Object
            Dim results() As Object = GetArraysLcl(dt, xColumn, yColumn)
            ' The result is text rather than a Boolean, so PivotData stores "Y" or an empty cell.
            If results.Length = 0 Then
                Return ""
            Else
                Return "Y"
            End If

        End Function


        'Function that returns the Difference of Last rows
        Private Function GetDiffLastRows(ByVal dt As DataTable, ByVal xColumn As String, ByVal yColumn As String) As Object
            Dim results() As Object = GetArraysLcl(dt, xColumn, yColumn)
            ' No items give 0 and one item gives itself. Otherwise the result is last minus first,
            ' so 3, 7, 10 give 7.
            Dim result_0 As Decimal = 0
            Dim result_1 As Decimal = 0
            If results.Length = 0 Then
                Return result_0
            ElseIf results.Length = 1 Then
                result_1 = CDec(results(results.Length - 1))
                Return result_1
            End If
            result_0 = CDec(results(0))
            result_1 = CDec(results(results.Length - 1))
            Return result_1 - result_0
        End Function

        'Function that returns the Difference of the First rows
        Private Function GetDiffFirstRows(ByVal dt As DataTable, ByVal xColumn As String, ByVal yColumn As String) As Object
            ' The result is the second item minus the first, so 3, 7, 10 give 4.
            Dim results() As Object = GetArraysLcl(dt, xColumn, yColumn)
            Dim result_0 As Decimal = 0
            Dim result_1 As Decimal = 0
            If results.Length = 0 Then
                Return result_0
            ElseIf results.Length = 1 Then
                result_0 = CDec(results(0))
                Return result_0
            End If
            result_0 = CDec(results(0))
            result_1 = CDec(results(1))
            Return result_1 - result_0
        End Function

        'Function that returns the Range of rows
        Private Function GetRangeRows(ByVal dt As DataTable, ByVal xColumn As String, ByVal yColumn As String) As Object
            ' Items 2, 9, 5 give 7. An empty match gives 0 - 0, while text results throw in CDec.
            ' Dates give the TimeSpan between them.
            Dim result_min As Object = GetMinRows(dt, xColumn, yColumn)
            Dim result_max As Object = GetMaxRows(dt, xColumn, yColumn)
            If TypeOf result_max Is Date Then Return CDate(result_max) - CDate(result_min)
            Return CDec(result_max) - CDec(result_min)
        End Function

        'Function that returns the Standard Deviation of rows
        Private Function GetStdDevRows(ByVal dt As DataTable, ByVal xColumn As String, ByVal yColumn As String) As Object
            Dim results() As Object = GetArraysLcl(dt, xColumn, yColumn)

            ' n is the number of matched items. The result is sqrt((sum of squares - n * avg * avg) / (n
            ' - 1)). For 2, 4, 6 with n = 3: avg 4, (56 - 48) / 2 = 4, result 2. Fewer than two
            ' items give 0, and non-numeric items throw when converted to Decimal.
            Dim n As Integer = results.Length
            If n < 2 Then Return 0
            Dim sum As Decimal = Decimal.Zero
            Dim sumSq As Decimal = Decimal.Zero
            Dim avg As Decimal = Decimal.Zero

            For Each v As Decimal In results
                sum += v
                sumSq += v * v
            Next
            avg = sum / n
            Return Math.Sqrt((sumSq - n * avg * avg) / (n - 1))
        End Function

        'Function that returns the Variance of rows
        Private Function GetVarianceRows(ByVal dt As DataTable, ByVal xColumn As String, ByVal yColumn As String) As Object
            Dim results() As Object = GetArraysLcl(dt, xColumn, yColumn)
            ' This matches GetStdDevRows without the square root, so 2, 4, 6 with n = 3 give 4.
            Dim n As Integer = results.Length
            If n < 2 Then Return 0
            Dim sum As Decimal = Decimal.Zero
            Dim sumSq As Decimal = Decimal.Zero
            Dim avg As Decimal = Decimal.Zero

            For Each objData As Decimal In results
                sum += objData
                sumSq += objData * objData
            Next
            avg = sum / n
            Return (sumSq - n * avg * avg) / (n - 1)
        End Function

        'Function that returns the Geometric Mean of rows
        Private Function GetGMeanRows(ByVal dt As DataTable, ByVal xColumn As String, ByVal yColumn As String) As Object
            Dim results() As Object = GetArraysLcl(dt, xColumn, yColumn)
            ' All items are multiplied and the n-th root is taken, n being the number of matched items.
            ' Items 2 and 8 with n = 2 give 4.
            Dim Result As Object = 1
            For Each objData As Object In results
                objData = (objData Mod Double.MaxValue) Mod Double.MaxValue
                Result *= objData
            Next
            If results.Length = 0 Then Return 0
            Return Math.Pow(Result, 1 / results.Length)
        End Function

        'Function that returns the Mode of rows
        Private Function GetModeRows(ByVal dt As DataTable, ByVal xColumn As String, ByVal yColumn As String) As Object
            Dim results() As Object = GetArraysLcl(dt, xColumn, yColumn)
            Dim vals = From x In results Group By t = x Into g = Group Select t, Frequency = g.Count Order By Frequency Descending
            ' Groups keep first-seen order and the sort is stable, so on a tie in frequency the
            ' value seen first wins. An empty match throws.
            Return vals(0).t
        End Function

        'Function that returns the Root Mean Square of rows
        Private Function GetRMSRows(ByVal dt As DataTable, ByVal xColumn As String, ByVal yColumn As String) As Object
            Dim results() As Object = GetArraysLcl(dt, xColumn, yColumn)
            ' Items 3 and 4 with n = 2 give the square root of 12.5, about 3.54.
            Dim Result As Object = 0
            For Each objData As Decimal In results
                Result += objData * objData
            Next
            If results.Length = 0 Then Return 0
            Return Math.Sqrt(CDec(Result) / CDec(results.Length))
        End Function
        'Function that returns the Entropy of data
        Private Function GetEntropyRows(ByVal dt As DataTable, ByVal xColumn As String, ByVal yColumn As String) As Object
            Dim results() As Object = GetArraysLcl(dt, xColumn, yColumn)
            Dim Result As Object = 0
            For Each objData As Decimal In results
                ' Each value v adds -v times its base-2 logarithm, so 0.5 contributes 0.5 and a
                ' zero adds nothing. Decimal times Double makes the sum a Double.
                If objData <> 0 Then Result -= objData * Log2(objData)
            Next
            Return Result
        End Function

        ''' <summary>
        ''' Log2(8) = 3. Zero gives negative infinity and a negative input gives NaN, without an
        ''' exception.
        ''' </summary>
        Private Shared Function Log2(ByVal value As Double) As Double
            Return Math.Log(value) / Math.Log(2)
        End Function

        Private Function GetArraysLcl(ByVal dt As DataTable, ByVal xColumn As String, ByVal yColumn As String) As Object()
            ' dt holds only the rows of one x and y pair, and values are read from the column
            ' named by xColumn.
            Dim results() As DataRow = dt.Select()
            Dim resultArr(results.Length - 1) As Object
            For Each itm As DataRow In results
                ' Each value keeps its position in the order Select returned. An empty match gives
                ' a zero-length array.
                resultArr(results.ToList.IndexOf(itm)) = itm(xColumn)
            Next
            Return resultArr
        End Function


        ''' <summary>
        ''' The text is quoted as a DataTable expression literal, so it's becomes 'it''s'.
        ''' </summary>
        Public Shared Function GetUnicodeFormattedColumnName(ByVal s As String) As String
            Return String.Format("'{0}'", Replace(s, "'", "''"))
        End Function

        ''' <summary>
        ''' None has no case in GetValue and yields an empty result.
        ''' </summary>
        Public Enum PivotFunction As Integer
            None = 0
            Sum = 1
            Subtract = 2
            Average = 3
            Average_Non_Zero = 4
            Count = 5
            Max = 6
            Min = 7
            First = 8
            Last = 9
            Exists = 10
            Diff_First = 11
            Diff_Last = 12
            Range = 13
            StdDev = 14
            Variance = 15
            Geometric_Mean = 16
            Mode = 17
            RMS = 18
            Entropy = 19
        End Enum

    End Class
End Namespace
