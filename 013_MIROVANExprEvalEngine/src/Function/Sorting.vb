Imports System.Linq
Imports System.Text.RegularExpressions
Namespace [Function]

#Region "Class Sorting"

    ''' <summary>
    ''' Each function takes the raw argument list and returns the kept values joined by "||". A
    ''' value that itself contains "||" cannot be told apart from the separator once the result is
    ''' split again.
    ''' </summary>
    <System.ComponentModel.LicenseProvider(GetType(MIROVAN.ExprEvalEngine.NoLicenseProvider))> _
    Public Class Sorting
        Inherits FunctionDelegate

        Sub New()
            MyBase.New()
        End Sub

        Sub New(ByVal name As String)
            MyBase.New(name)
        End Sub

        Sub New(ByVal name As String, ByVal subProgram As [Delegate], Optional ByVal parameterCount As Integer = 0, Optional ByVal [default] As Integer = 0)
            MyBase.New(name, subProgram, parameterCount, [default])
        End Sub

        Sub New(ByVal name As String, description As String, ByVal subProgram As [Delegate], Optional ByVal parameterCount As Integer = 0, Optional ByVal [default] As Integer = 0)
            MyBase.New(name, description, subProgram, parameterCount, [default])
        End Sub

#Region "Functions"
        ''' <summary>
        ''' Sorting Ascending (variant data type in specific order).
        ''' </summary>
        ''' <param name="params"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function SortAsc(params As Object()) As String
            Dim delimiter As String = "||"
            ' Cast(Of String) does not convert values. A non-string argument, such as a boxed
            ' Integer, throws InvalidCastException, and Nothing passes through. Nothing, empty
            ' strings and a lone vbCr are dropped. For example ("b", "", "a") gives "a||b".
            Dim list As List(Of String) = (From s In params.Select(Function(obj) obj).Cast(Of String)() Order By s Ascending Where Not (s Is Nothing OrElse s = String.Empty OrElse s = vbCr)).ToList()
            Return String.Join(delimiter, list.ToArray())
        End Function

        ''' <summary>
        ''' Sorting Dicrecting
        ''' </summary>
        ''' <param name="params"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function SortDesc(params As Object()) As String
            Dim delimiter As String = "||"
            Dim list As List(Of String) = (From s In params.Select(Function(obj) obj).Cast(Of String)() Order By s Descending Where Not (s Is Nothing OrElse s = String.Empty OrElse s = vbCr)).ToList()
            Return String.Join(delimiter, list.ToArray())
        End Function

        ''' <summary>
        ''' Shuffling order parameters.
        ''' </summary>
        ''' <param name="params"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Shuffle(params As Object()) As String
            ' A Random created on each call is seeded from the system clock, so two calls within
            ' the same clock tick give the same order.
            Dim rand As New Random()
            Dim delimiter As String = "||"
            ' Each value gets a random key and the list is ordered by that key. Empty entries are
            ' removed after the order is set, so they do not change where the kept values land.
            Dim list As List(Of String) = (From s In params.Select(Function(obj) obj).Cast(Of String)() Select item = New With {Key .[Sortkey] = rand.[Next](), Key .[Value] = s} Order By item.[Sortkey] Where Not (item.Value Is Nothing OrElse item.Value = String.Empty Or item.Value = vbCr) Select item.Value).ToList()
            Return String.Join(delimiter, list.ToArray())
        End Function

        ''' <summary>
        ''' Remove duplicate elements in array or list
        ''' </summary>
        ''' <param name="params"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Distinct(params As Object()) As String
            Dim delimiter As String = "||"
            ' Equality uses the default string comparer, so "A" and "a" are both kept. This
            ' function does not drop a lone vbCr, unlike the others.
            Dim list As List(Of String) = (From p In params.Select(Function(obj) obj).Cast(Of String)() Where Not (p Is Nothing OrElse p = String.Empty)).Distinct().ToList()
            Return String.Join(delimiter, list.ToArray())
        End Function

        ''' <summary>
        ''' Reversing order array or list
        ''' </summary>
        ''' <param name="params"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Flip(params As Object()) As String
            Dim delimiter As String = "||"
            ' The list is reversed before filtering. The result is the input read backwards,
            ' without empty entries.
            Dim list As List(Of String) = (From p In params.Select(Function(obj) obj).Cast(Of String)().Reverse() Where Not (p Is Nothing OrElse p = String.Empty OrElse p = vbCr)).ToList()
            Return String.Join(delimiter, list.ToArray())
        End Function

        ''' <summary>
        ''' Skip parameters array, list, item to -> n item.
        ''' Similar Shift function, shifting is skipping from left to items.
        ''' </summary>
        ''' <param name="params"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Skip(params As Object()) As String
            Dim length As Integer = params.Length
            ' The count is the last argument, and CInt also accepts numeric text. The count stays
            ' in the sequence being skipped, so ("a", "b", "c", "1") gives "b||c||1". With no
            ' arguments the count is 0 and the result is "".
            Dim count As Integer = If(length >= 1, CInt(params(length - 1)), 0)
            Dim delimiter As String = "||"
            Dim list As List(Of String) = (From p In params.Select(Function(obj) obj).Cast(Of String)().Skip(count) Where Not (p Is Nothing OrElse p = String.Empty OrElse p = vbCr)).ToList()
            Return String.Join(delimiter, list.ToArray())
        End Function

        ''' <summary>
        ''' Collecting action, collect parameters with the ending amount number.
        ''' Similar Take function, taking <number> from <left> big-> <right> order.
        ''' </summary>
        ''' <param name="params"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Take(params As Object()) As String
            Dim length As Integer = params.Length
            ' Take runs before the filter, so empty entries still use up slots. ("a", "b", "c",
            ' "2") gives "a||b". A negative count returns "".
            Dim count As Integer = If(length >= 1, CInt(params(length - 1)), 0)
            Dim delimiter As String = "||"
            Dim list As List(Of String) = (From p In params.Select(Function(obj) obj).Cast(Of String)().Take(count) Where Not (p Is Nothing OrElse p = String.Empty OrElse p = vbCr)).ToList()
            Return String.Join(delimiter, list.ToArray())
        End Function

        ''' <summary>
        ''' Slice parameters from index to index = N.
        ''' Similar Take function, taking <number> from <left> big-> <right> order.
        ''' </summary>
        ''' <param name="params"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Slice(params As Object()) As String
            Dim length As Integer = params.Length
            ' With fewer than three arguments the count defaults to 11, and with fewer than two
            ' the start is 0. Given ("a", "b", "c", "d", "1", "2"), it skips 1 and takes 2, which
            ' gives "b||c".
            Dim count As Integer = If(length >= 3, CInt(params(length - 1)), 11)
            Dim start As Integer = If(length >= 2, CInt(params(length - 2)), 0)
            Dim delimiter As String = "||"
            Dim list As List(Of String) = (From p In params.Select(Function(obj) obj).Skip(start).Cast(Of String)() Take(count) Where Not (p Is Nothing OrElse p = String.Empty OrElse p = vbCr)).ToList()
            Return String.Join(delimiter, list.ToArray())
        End Function

        ''' <summary>
        ''' Splice parameters from index to index = N.
        ''' </summary>
        ''' <param name="params"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Splice(params As Object()) As String
            Dim length As Integer = params.Length
            ' Keeps the items before index and those after index + count, and drops the ones in
            ' between. Given ("a", "b", "c", "d", "e", "1", "2"), the result is "a||d||e||1||2".
            ' The sum index + count is checked Integer arithmetic, so overflow throws.
            Dim count As Integer = If(length >= 3, CInt(params(length - 1)), 11)
            Dim index As Integer = If(length >= 2, CInt(params(length - 2)), 0)
            Dim delimiter As String = "||"
            Dim list As List(Of String) = (From p In params.Select(Function(obj) obj).Cast(Of String)() Take(index) Where Not (p Is Nothing OrElse p = String.Empty OrElse p = vbCr)).ToList()
            Dim listBottom As List(Of String) = (From p In params.Select(Function(obj) obj).Cast(Of String)().Skip(index + count) Where Not (p Is Nothing OrElse p = String.Empty OrElse p = vbCr)).ToList()
            list.AddRange(listBottom)
            Return String.Join(delimiter, list.ToArray())
        End Function

        ''' <summary>
        ''' Extract parameters from index to index = N.
        ''' </summary>
        ''' <param name="params"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Extract(params As Object()) As String
            Dim length As Integer = params.Length
            Dim count As Integer = If(length >= 3, CInt(params(length - 1)), 11)
            ' The result is the first index arguments, so ("a", "b", "c", "2", "5") gives "a||b".
            Dim index As Integer = If(length >= 2, CInt(params(length - 2)), 0)
            Dim delimiter As String = "||"
            Dim list As List(Of String) = (From p In params.Select(Function(obj) obj).Cast(Of String)().Take(index) Where Not (p Is Nothing OrElse p = String.Empty OrElse p = vbCr)).ToList()
            Return String.Join(delimiter, list.ToArray())
        End Function

        ''' <summary>
        ''' Function remove empty entries out of array result,
        ''' In case of entries are string empty.
        ''' 
        ''' </summary>
        ''' <param name="params"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function RemoveEmpty(params As Object()) As String
            Dim delimiter As String = "||"
            Dim list As List(Of String) = (From p In params.Select(Function(obj) obj).Cast(Of String)() Where Not (p Is Nothing OrElse p = String.Empty OrElse p = vbCr)).ToList()
            Dim result As String = String.Join(delimiter, list.ToArray())
            ' Runs of separators become one, so a value "x||" joined with "y" becomes "x||y". The
            ' trim also strips leading and trailing pipes that belong to the values themselves.
            result = Regex.Replace(result, "(\|\|)+", "||")
            result = result.TrimStart(New Char() {"|"c}).TrimEnd(New Char() {"|"c})
            Return result
        End Function
#End Region

    End Class

#End Region

End Namespace
