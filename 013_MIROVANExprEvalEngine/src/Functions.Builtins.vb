Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports MIROVAN.ExprEvalEngine.Parse

''' <summary>
''' The other part of Functions: the shared default set, the way a routine is added under a name,
''' and the routines that Initialize adds. Each routine takes the evaluated arguments of the call
''' and the evaluator that calls it. Where a routine takes a list, one argument that is an array
''' stands for its items, else the arguments themselves are the items.
''' </summary>
Partial Public Class Functions

    ''' <summary>
    ''' The form of the routines that Initialize adds.
    ''' </summary>
    Public Delegate Function FunctionCall(ByVal args As Object(), ByVal eval As TreeEvaluator) As Object

    ''' <summary>
    ''' Numbers are parsed and text is made with this culture, so "1.5" reads as one and a half and
    ''' 0.5 prints as "0.5" on any machine, whatever its regional settings.
    ''' </summary>
    Private Shared ReadOnly Invariant As CultureInfo = CultureInfo.InvariantCulture
    ''' <summary>
    ''' One generator is shared by every call of every Functions set; app_Random and StringShuffle
    ''' take a SyncLock on it, so two threads never draw from it at once.
    ''' </summary>
    Private Shared ReadOnly Randomizer As New Random()

    ''' <summary>
    ''' Adds the routine under name as a function taking any number of arguments.
    ''' </summary>
    Public Overloads Sub Add(ByVal name As String, ByVal routine As FunctionCall)
        ' The name goes both into the set's key and into the FunctionDelegate, with 0 and -1 as
        ' the two counts, the same pair AddLibrary passes for its functions.
        Me.Add(name, New FunctionDelegate(name, routine, 0, -1))
    End Sub

    ''' <summary>
    ''' Adds each public shared function of a [Function] library class that takes the argument
    ''' array, under its own name, where the set holds no function of that name yet.
    ''' </summary>
    Public Sub AddLibrary(ByVal library As Type)
        ' DeclaredOnly leaves out inherited shared members, so only functions written in the
        ' library class itself are candidates.
        For Each method As Reflection.MethodInfo In library.GetMethods(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.DeclaredOnly)
            Dim parameters() As Reflection.ParameterInfo = method.GetParameters()
            ' A method is skipped unless it has exactly one parameter of type Object(); a name
            ' that the set already holds is also skipped, so functions added before, such as those
            ' of Initialize, win over library functions of the same name.
            If parameters.Length <> 1 OrElse parameters(0).ParameterType IsNot GetType(Object()) OrElse Me.ContainsKey(method.Name) Then Continue For
            ' The delegate type is built at run time as Func(Of Object(), R), where R is the
            ' method's own return type, so a library function may return any type and still be
            ' bound without wrapping it.
            Dim routine As [Delegate] = [Delegate].CreateDelegate(GetType(Func(Of ,)).MakeGenericType(GetType(Object()), method.ReturnType), method)
            Me.Add(method.Name, New FunctionDelegate(method.Name, routine, 0, -1))
        Next
    End Sub

    ''' <summary>
    ''' Copies every function of this set into target, replacing those of the same names.
    ''' </summary>
    Public Sub CopyTo(ByVal target As Functions)
        For Each item As KeyValuePair(Of String, FunctionBase) In Me
            ' The indexer sets the key whether or not target already holds it, so a function of
            ' the same name in target is replaced and every other function of target is kept.
            target(item.Key) = item.Value
        Next
    End Sub

    ''' <summary>
    ''' The shared set behind Defaults, made and initialized when first asked for.
    ''' </summary>
    Private Shared Function CreateDefaults() As Functions
        ' Initialize fills the new set with the routines of this file, so callers of Defaults get
        ' a set that is ready to use.
        Dim loc_functions As New Functions()
        loc_functions.Initialize()
        Return loc_functions
    End Function

#Region "Helpers"
    Private Shared Function Arg(ByVal a() As Object, ByVal index As Integer, Optional ByVal fallback As Object = Nothing) As Object
        ' Lets a routine read an optional argument: a call with fewer arguments gets fallback. For
        ' example, Arg({5}, 1, 0) returns 0, while Arg({5, 7}, 1, 0) returns 7.
        If a Is Nothing OrElse index >= a.Length Then Return fallback
        Return a(index)
    End Function

    Private Shared Function Num(ByVal o As Object) As Double
        ' Text is read with NumberStyles.Float in the invariant culture, so "1.5e3" gives 1500 and
        ' "-2" gives -2, while "1,5" or "1,000" throws a FormatException.
        If TypeOf o Is String Then Return Double.Parse(CStr(o), NumberStyles.Float, Invariant)
        ' Every other value goes through Convert: True gives 1, a Decimal is widened, and Nothing
        ' gives 0.
        Return Convert.ToDouble(o, Invariant)
    End Function

    Private Shared Function ToInt(ByVal o As Object) As Integer
        ' Math.Round without a MidpointRounding rounds halves to the even neighbour, so 2.5 gives
        ' 2 and 3.5 gives 4; math_round, by contrast, rounds halves away from zero.
        Return CInt(Math.Round(Num(o)))
    End Function

    Private Shared Function Txt(ByVal o As Object) As String
        ' Nothing and DBNull both become "", so text routines never see a null and treat a missing
        ' value as empty text.
        If o Is Nothing OrElse TypeOf o Is DBNull Then Return ""
        Return Convert.ToString(o, Invariant)
    End Function

    Private Shared Function Bool(ByVal o As Object) As Boolean
        ' A blank value (Nothing, DBNull or "") is False; anything else goes through CBool, so 0
        ' is False, any other number True, and the text "True" or "False" is read as such.
        If IsBlank(o) Then Return False
        Return CBool(o)
    End Function

    Private Shared Function ToDate(ByVal o As Object) As Date
        ' A Date passes through unchanged; every other value is turned into text and parsed in the
        ' invariant culture, so "2020-03-01" and "03/01/2020" both read as the first of March.
        If TypeOf o Is Date Then Return CDate(o)
        Return Date.Parse(Txt(o), Invariant)
    End Function

    Private Shared Function IsBlank(ByVal o As Object) As Boolean
        ' The one test of "not there" used by Bool, GeneralIsNull, the coalescing routines and
        ' XmlZero and XmlUnset.
        Return o Is Nothing OrElse TypeOf o Is DBNull OrElse (TypeOf o Is String AndAlso CStr(o).Length = 0)
    End Function

    Private Shared Function IsList(ByVal o As Object) As Boolean
        ' A String implements IEnumerable of its characters, so it is excluded here; without this
        ' check "abc" would count as a list of three characters.
        Return TypeOf o Is IEnumerable AndAlso Not TypeOf o Is String
    End Function

    ''' <summary>
    ''' A value as a list: an array or other list gives its items, anything else itself alone.
    ''' </summary>
    Private Shared Function ListOf(ByVal o As Object) As List(Of Object)
        ' Cast and ToList copy the items into a new list, so the routines can index it and count
        ' it without changing the caller's array.
        If IsList(o) Then Return DirectCast(o, IEnumerable).Cast(Of Object)().ToList()
        Return New List(Of Object) From {o}
    End Function

    Private Shared Function Items(ByVal a() As Object) As List(Of Object)
        ' For example, sum(1, 2, 3) and sum(list) both reach the same three items; sum(list, 4),
        ' however, has two items, the first of which is the whole list.
        If a.Length = 1 AndAlso IsList(a(0)) Then Return ListOf(a(0))
        Return a.ToList()
    End Function

    Private Shared Function Nums(ByVal a() As Object) As List(Of Double)
        ' Each item goes through Num, so the text "2" counts as 2, while a word such as "two"
        ' throws a FormatException out of the calling routine.
        Return Items(a).Select(Function(o) Num(o)).ToList()
    End Function

    ''' <summary>
    ''' Calls the function of the evaluator's context named name.
    ''' </summary>
    Private Shared Function CallFn(ByVal ev As TreeEvaluator, ByVal name As Object, ByVal ParamArray args() As Object) As Object
        ' Any routine that takes a function takes it by name: the argument is turned into text and
        ' the evaluator looks that name up, so a number or other value works as long as its text
        ' names a function.
        Return ev.Invoke(Txt(name), args)
    End Function

    Private Shared Function SameValue(ByVal x As Object, ByVal y As Object) As Boolean
        ' Two missing values are equal; one missing value is never equal to a value that is there.
        If x Is Nothing OrElse y Is Nothing Then Return x Is Nothing AndAlso y Is Nothing
        ' The text test makes values of different types match when they print the same: 1 and "1"
        ' are equal, and so are the Integer 1 and the Double 1.0, because both print as "1".
        Return Object.Equals(x, y) OrElse Txt(x) = Txt(y)
    End Function

    Private Shared Function Sorted(ByVal list As IEnumerable(Of Object)) As List(Of Object)
        Dim loc_list As List(Of Object) = list.ToList()
        ' Numbers of mixed types, such as {3, 1.5, 2}, are ordered by their value as Double,
        ' giving {1.5, 2, 3}; Date and Boolean are value types but are left to the general
        ' comparer, and an empty list takes this branch.
        If loc_list.All(Function(o) TypeOf o Is ValueType AndAlso Not TypeOf o Is Date AndAlso Not TypeOf o Is Boolean) Then
            Return loc_list.OrderBy(Function(o) Num(o)).ToList()
        End If
        ' The default comparer sorts strings and other IComparable values; if the items cannot be
        ' compared with each other, as with text mixed with numbers, the sort throws.
        Return loc_list.OrderBy(Function(o) o, System.Collections.Generic.Comparer(Of Object).Default).ToList()
    End Function

    Private Shared Function Quantile(ByVal values As List(Of Double), ByVal p As Double) As Double
        If values.Count = 0 Then Throw New ArgumentException("No values.")
        If p < 0 OrElse p > 1 Then Throw New ArgumentOutOfRangeException("p", "The fraction must lie from 0 to 1.")
        ' A sorted copy is made, so the caller's list keeps its order.
        Dim loc_sorted As List(Of Double) = values.OrderBy(Function(v) v).ToList()
        ' The fraction is mapped to a position between the first and the last index.
        Dim position As Double = (loc_sorted.Count - 1) * p
        Dim lower As Integer = CInt(Math.Floor(position))
        Dim upper As Integer = Math.Min(lower + 1, loc_sorted.Count - 1)
        ' The result is interpolated linearly between the two neighbouring values. For {1, 2, 3,
        ' 4} with p = 0.25, position = 0.75, lower = 0 and upper = 1, giving 1 + 0.75 × (2 − 1) =
        ' 1.75; with p = 1, upper is clamped to the last index, and the last value is returned.
        Return loc_sorted(lower) + (position - lower) * (loc_sorted(upper) - loc_sorted(lower))
    End Function

    Private Shared Function ToComplex(ByVal o As Object) As Numerics.Complex
        If TypeOf o Is Numerics.Complex Then Return DirectCast(o, Numerics.Complex)
        ' A plain number becomes a complex number with imaginary part 0, so real and complex
        ' arguments can be mixed in the complex routines.
        Return New Numerics.Complex(Num(o), 0)
    End Function

    Private Shared Function ToRadix(ByVal value As Long, ByVal radix As Integer) As String
        ' 36 is the largest base the 36 digits 0 to 9 and A to Z can write.
        If radix < 2 OrElse radix > 36 Then Throw New ArgumentOutOfRangeException("radix", "The base must lie from 2 to 36.")
        Const digits As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If value = 0 Then Return "0"
        Dim negative As Boolean = value < 0
        ' Converting to Decimal before taking the absolute value lets Long.MinValue be handled,
        ' since Math.Abs on that Long would overflow.
        Dim rest As ULong = CULng(Math.Abs(CDec(value)))
        Dim sb As New StringBuilder()
        While rest > 0
            ' Digits are produced from the lowest upward and each is inserted at the front. For
            ' 255 in base 16: 255 Mod 16 = 15 gives "F" and rest = 15; then 15 Mod 16 = 15 gives
            ' "F" and rest = 0, so the result is "FF".
            sb.Insert(0, digits(CInt(rest Mod CULng(radix))))
            rest \= CULng(radix)
        End While
        ' The sign is added last, so −255 in base 16 gives "-FF".
        If negative Then sb.Insert(0, "-"c)
        Return sb.ToString()
    End Function
#End Region

#Region "Linq"
    Private Shared Function LinqAggregate(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Aggregate(list, function[, seed]): folds the items with a function of two arguments.
        Dim list As List(Of Object) = ListOf(a(0))
        ' With a seed, the fold starts from the seed and takes every item; without one, the first
        ' item is the start and the fold begins at the second, so an empty list without a seed
        ' fails at list(0).
        Dim start As Integer = If(a.Length > 2, 0, 1)
        Dim acc As Object = If(a.Length > 2, a(2), list(0))
        For i As Integer = start To list.Count - 1
            ' For example, aggregate([1, 2, 3], "add") computes add(add(1, 2), 3).
            acc = CallFn(ev, a(1), acc, list(i))
        Next
        Return acc
    End Function
    Private Shared Function LinqAll(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Each result of the named function goes through Bool, so a blank result counts as False.
        Return ListOf(a(0)).All(Function(o) Bool(CallFn(ev, a(1), o)))
    End Function
    Private Shared Function LinqAny(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' With only a list, Any tells whether the list has items; the fallback of an empty array
        ' makes any() with no arguments return False.
        If a.Length < 2 Then Return ListOf(Arg(a, 0, New Object() {})).Any()
        Return ListOf(a(0)).Any(Function(o) Bool(CallFn(ev, a(1), o)))
    End Function
    Private Shared Function LinqAverage(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Average throws when there are no items.
        Return Nums(a).Average()
    End Function
    Private Shared Function LinqConcat(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Each argument is flattened one level, so concat([1, 2], 3) gives {1, 2, 3}, while a list
        ' nested inside a list stays a single item.
        Return a.SelectMany(Function(o) ListOf(o)).ToArray()
    End Function
    Private Shared Function LinqContains(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Items are compared with SameValue, so contains([1, 2], "2") is True.
        Return ListOf(a(0)).Any(Function(o) SameValue(o, a(1)))
    End Function
    Private Shared Function LinqCount(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The predicate form is taken only when the first argument is a list and the second is
        ' text naming a function; count("a", "b") therefore counts two items.
        If a.Length > 1 AndAlso IsList(a(0)) AndAlso TypeOf a(1) Is String Then Return Enumerable.Count(ListOf(a(0)), Function(o) Bool(CallFn(ev, a(1), o)))
        Return Items(a).Count
    End Function
    Private Shared Function LinqDistinct(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Dim result As New List(Of Object)
        For Each o As Object In Items(a)
            ' The first of equal items is kept and the order is kept. Because SameValue compares
            ' text, distinct(1, "1", 2) gives {1, 2}. Each item is checked against every item kept
            ' so far.
            If Not result.Any(Function(r) SameValue(r, o)) Then result.Add(o)
        Next
        Return result.ToArray()
    End Function
    Private Shared Function LinqElementAt(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The index is rounded with ToInt and counts from 0; an index outside the list throws.
        Return ListOf(a(0))(ToInt(a(1)))
    End Function
    Private Shared Function LinqElementAtOrDefault(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Outside the list the result is Nothing instead of an error.
        Return ListOf(a(0)).ElementAtOrDefault(ToInt(a(1)))
    End Function
    Private Shared Function LinqEmpty() As Object
        Return New Object() {}
    End Function
    Private Shared Function LinqExcept(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Dim others As List(Of Object) = ListOf(a(1))
        ' Only the first list decides order and repeats: except([1, 2, 2, 3], [2]) gives {1, 3}.
        Return ListOf(a(0)).Where(Function(o) Not others.Any(Function(x) SameValue(x, o))).ToArray()
    End Function
    Private Shared Function LinqFirst(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' With a predicate, the first item it accepts is returned; when there is no such item, or
        ' the list is empty, First throws.
        If a.Length > 1 Then Return ListOf(a(0)).First(Function(o) Bool(CallFn(ev, a(1), o)))
        Return ListOf(a(0)).First()
    End Function
    Private Shared Function LinqFirstOrDefault(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Where no item is found, the result is Nothing.
        If a.Length > 1 Then Return ListOf(a(0)).FirstOrDefault(Function(o) Bool(CallFn(ev, a(1), o)))
        Return ListOf(a(0)).FirstOrDefault()
    End Function
    Private Shared Function LinqIntersect(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Dim others As List(Of Object) = ListOf(a(1))
        ' Repeats in the first list stay: intersect([2, 2, 3], [2]) gives {2, 2}.
        Return ListOf(a(0)).Where(Function(o) others.Any(Function(x) SameValue(x, o))).ToArray()
    End Function
    Private Shared Function LinqLongCount(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return Items(a).LongCount()
    End Function
    Private Shared Function LinqMax(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Max and Min use the order of Sorted, so numbers compare by value but text compares as
        ' text: max("10", "9") gives "9", while MathMaxValue would give 10. An empty list throws.
        Return Sorted(Items(a)).Last()
    End Function
    Private Shared Function LinqMin(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return Sorted(Items(a)).First()
    End Function
    Private Shared Function LinqOfType(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' OfType(list, "String"): the items whose type has that name.
        Dim typeName As String = Txt(a(1))
        ' A type name matches either the .NET name or the Visual Basic name, ignoring case, so
        ' "Int32" and "integer" both select a boxed Integer; Nothing items are never selected.
        Return ListOf(a(0)).Where(Function(o) o IsNot Nothing AndAlso _
            (String.Equals(o.GetType().Name, typeName, StringComparison.OrdinalIgnoreCase) OrElse _
             String.Equals(Microsoft.VisualBasic.Information.TypeName(o), typeName, StringComparison.OrdinalIgnoreCase))).ToArray()
    End Function
    Private Shared Function LinqOrderByDescending(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Ordering is by the items themselves (no key function), and descending order is the
        ' ascending order of Sorted turned round.
        Dim result As List(Of Object) = Sorted(Items(a))
        result.Reverse()
        Return result.ToArray()
    End Function
    Private Shared Function LinqProject(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Each item is replaced by the result of the named function for it.
        Return ListOf(a(0)).Select(Function(o) CallFn(ev, a(1), o)).ToArray()
    End Function
    Private Shared Function LinqRange(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The second argument is a count, not an end: range(3, 4) gives {3, 4, 5, 6}.
        Return Enumerable.Range(ToInt(a(0)), ToInt(a(1))).Cast(Of Object)().ToArray()
    End Function
    Private Shared Function LinqRepeat(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The same object appears count times; it is not copied.
        Return Enumerable.Repeat(a(0), ToInt(a(1))).ToArray()
    End Function
    Private Shared Function LinqReverse(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' AsEnumerable makes this call the LINQ Reverse, which returns the items; List.Reverse is
        ' a Sub that would reverse in place and return nothing.
        Return Items(a).AsEnumerable().Reverse().ToArray()
    End Function
    Private Shared Function LinqSequenceEqual(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Dim x As List(Of Object) = ListOf(a(0)), y As List(Of Object) = ListOf(a(1))
        ' The counts are compared first, so the index test never reads past the shorter list.
        Return x.Count = y.Count AndAlso Enumerable.Range(0, x.Count).All(Function(i) SameValue(x(i), y(i)))
    End Function
    Private Shared Function LinqSingle(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Single throws when no item or more than one item matches.
        If a.Length > 1 Then Return ListOf(a(0)).Single(Function(o) Bool(CallFn(ev, a(1), o)))
        Return ListOf(a(0)).Single()
    End Function
    Private Shared Function LinqSingleOrDefault(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        If a.Length > 1 Then Return ListOf(a(0)).SingleOrDefault(Function(o) Bool(CallFn(ev, a(1), o)))
        ' With no item the result is Nothing; with more than one item it still throws.
        Return ListOf(a(0)).SingleOrDefault()
    End Function
    Private Shared Function LinqSkip(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Skip, and Take below, read the count through ToInt, so 1.6 counts as 2; a count larger
        ' than the list just gives all of the list or none of it.
        Return ListOf(a(0)).Skip(ToInt(a(1))).ToArray()
    End Function
    Private Shared Function LinqSkipWhile(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Items are dropped only while the function says True; from the first False on, every item
        ' is kept.
        Return ListOf(a(0)).SkipWhile(Function(o) Bool(CallFn(ev, a(1), o))).ToArray()
    End Function
    Private Shared Function LinqSum(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' An empty list gives 0.
        Return Nums(a).Sum()
    End Function
    Private Shared Function LinqTake(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return ListOf(a(0)).Take(ToInt(a(1))).ToArray()
    End Function
    Private Shared Function LinqTakeWhile(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Items are kept until the first False; the rest are dropped even if the function would
        ' accept them.
        Return ListOf(a(0)).TakeWhile(Function(o) Bool(CallFn(ev, a(1), o))).ToArray()
    End Function
    Private Shared Function LinqToArray(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return Items(a).ToArray()
    End Function
    Private Shared Function LinqToList(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The result is a List(Of Object), not an array like most routines here.
        Return Items(a)
    End Function
    Private Shared Function LinqUnion(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The concatenation is wrapped in a one-item array so that Items inside LinqDistinct takes
        ' its elements: union([1, 2], [2, 3]) gives {1, 2, 3}.
        Return LinqDistinct(New Object() {LinqConcat(a, ev)}, ev)
    End Function
    Private Shared Function LinqWhere(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Keeps each item for which the named function gives True.
        Return ListOf(a(0)).Where(Function(o) Bool(CallFn(ev, a(1), o))).ToArray()
    End Function
#End Region

#Region "General and flow"
    Private Shared Function GeneralAbs(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' A complex argument gives its magnitude, so abs of 3 + 4i is 5; anything else is made a
        ' Double first, so abs("-2") is 2.
        If TypeOf a(0) Is Numerics.Complex Then Return Numerics.Complex.Abs(DirectCast(a(0), Numerics.Complex))
        Return Math.Abs(Num(a(0)))
    End Function
    Private Shared Function GeneralAnd(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Every item goes through Bool, so a blank item is False; with no items at all the result
        ' is True.
        Return Items(a).All(Function(o) Bool(o))
    End Function
    Private Shared Function GeneralOr(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' With no items the result is False.
        Return Items(a).Any(Function(o) Bool(o))
    End Function
    Private Shared Function GeneralNor(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' True only where no item is True, including when there are no items.
        Return Not Items(a).Any(Function(o) Bool(o))
    End Function
    Private Shared Function GeneralXor(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' True when an odd number of items are True: xor(True, True, True) is True, and xor(True,
        ' True) is False.
        Return Enumerable.Count(Items(a), Function(o) Bool(o)) Mod 2 = 1
    End Function
    Private Shared Function GeneralNot(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return Not Bool(a(0))
    End Function
    Private Shared Function GeneralGreaterThan(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return CBool(a(0) > a(1))
    End Function
    Private Shared Function GeneralNaN(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' True where the value is no number (or is NaN).
        Dim value As Double
        ' Text that does not parse as a number gives True, and so does the text "NaN" because it
        ' parses to NaN; a missing value is "" here and so counts as no number.
        Return Not Double.TryParse(Txt(a(0)), NumberStyles.Float, Invariant, value) OrElse Double.IsNaN(value)
    End Function
    Private Shared Function GeneralIsNull(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' A call with no argument reads Nothing and counts as null.
        Return IsBlank(Arg(a, 0))
    End Function
    Private Shared Function GeneralIsNotNull(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return Not IsBlank(Arg(a, 0))
    End Function
    Private Shared Function GeneralTry(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' try(value, fallback...): the first value that is there.
        Return a.FirstOrDefault(Function(o) o IsNot Nothing)
    End Function
    ''' <summary>
    ''' The arguments are evaluated before the call, so both branches have already been computed;
    ''' this only chooses between them, and a missing whenFalse gives Nothing.
    ''' </summary>
    Private Shared Function FlowSwitch(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' if(condition, whenTrue[, whenFalse])
        Return If(Bool(a(0)), Arg(a, 1), Arg(a, 2))
    End Function
    Private Shared Function FlowSelectCase(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' selectCase(value, case1, result1, case2, result2, ..., [otherwise])
        For i As Integer = 1 To a.Length - 2 Step 2
            ' Pairs start at index 1. For selectCase(2, 1, "a", 2, "b", "z") the loop compares 2
            ' with a(1) and a(3), and the second matches, so "b" is returned.
            If SameValue(a(0), a(i)) Then Return a(i + 1)
        Next
        ' An even count means one argument is left over after the pairs, and it is the otherwise
        ' value: with 5 as the value the example above returns "z", and without "z" it returns
        ' Nothing.
        If a.Length Mod 2 = 0 Then Return a(a.Length - 1)
        Return Nothing
    End Function
    Private Shared Function FlowArg(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' arg(index): the argument at index of the user function that is running.
        For Each name As String In ev.Calls
            Dim args As Object = Nothing
            ' The parameters of the first name in ev.Calls whose entry in ev.Parameters is a list
            ' are taken as the running call's arguments; arg(0) is the first of them.
            If ev.Parameters.TryGetValue(name, args) AndAlso IsList(args) Then Return ListOf(args)(ToInt(a(0)))
        Next
        Throw New InvalidOperationException("arg is called outside a user function.")
    End Function
    Private Shared Function ucaseIfAnd(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' ifAnd(condition1, condition2, whenTrue, whenFalse)
        Return If(Bool(a(0)) AndAlso Bool(a(1)), Arg(a, 2), Arg(a, 3))
    End Function
    Private Shared Function ucaseIfOr(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return If(Bool(a(0)) OrElse Bool(a(1)), Arg(a, 2), Arg(a, 3))
    End Function
    Private Shared Function ucaseIfNot(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' ifNot(condition, whenFalse, whenTrue)
        Return If(Not Bool(a(0)), Arg(a, 1), Arg(a, 2))
    End Function
    Private Shared Function UtilApply(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' apply(function, list): the function's value for each item.
        Return Items(a.Skip(1).ToArray()).Select(Function(o) CallFn(ev, a(0), o)).ToArray()
    End Function
    Private Shared Function UtilRepeat(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' repeat("ab", 3) gives "ababab".
        Return String.Concat(Enumerable.Repeat(Txt(a(0)), ToInt(a(1))))
    End Function
    Private Shared Function UtilRest(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' All items but the first; rest() of a single list drops the list's first item.
        Return Items(a).Skip(1).ToArray()
    End Function
    Private Shared Function UtilsItemAt(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Text is indexed by character, so itemAt("abc", 1) gives "b", the text "b", not a Char.
        If TypeOf a(0) Is String Then Return CStr(a(0)).Chars(ToInt(a(1))).ToString()
        Return ListOf(a(0))(ToInt(a(1)))
    End Function
    Private Shared Function UtilsBinary(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return ToRadix(CLng(Num(a(0))), 36)
    End Function
    Private Shared Function NumericRadixToThis(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' toNaryFromThis(number, base)
        Return ToRadix(CLng(Num(a(0))), ToInt(a(1)))
    End Function
    Private Shared Function vector(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Gives the arguments, or the items of one list argument, as a new array.
        Return Items(a).ToArray()
    End Function
    Private Shared Function ValueX(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Val reads the number at the start of the text and stops at the first character that
        ' cannot belong to it, so "12abc" gives 12 and "abc" gives 0.
        Return Microsoft.VisualBasic.Conversion.Val(Txt(a(0)))
    End Function
    Private Shared Function Foundation_GetVarriable(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Dim name As String = Txt(a(0))
        Dim value As Object = Nothing
        ' The local scope is searched before the globals, so a local name hides a global one of
        ' the same name.
        If ev.Context.Scope IsNot Nothing AndAlso ev.Context.Scope.TryGetValue(name, value) Then Return value
        If ev.Context.Globals IsNot Nothing AndAlso ev.Context.Globals.TryGetValue(name, value) Then Return value
        ' Where neither holds the name, the second argument is the default; without one the result
        ' is Nothing.
        Return Arg(a, 1)
    End Function
    Private Shared Function Sys_Function(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' function(name): whether the context holds a function of that name.
        Return ev.Context.Functions.ContainsKey(Txt(a(0)))
    End Function
    Private Shared Function EvaluationCode(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' code(text): evaluates the text as an expression in the same context.
        Dim inner As New TreeEvaluator(ev.Context)
        ' Call is needed because a Visual Basic statement cannot begin with New; the parser builds
        ' its tree into the new evaluator, which shares ev's context and so sees the same
        ' variables and functions.
        Call New Parser(New TokenScanner()).Parse(Txt(a(0)), inner)
        Dim result As Object = inner.Evaluate()
        ' The text is evaluated first and errors are checked after, so the first error the inner
        ' evaluator gathered is thrown, with its message, to the caller.
        If inner.Errors.Count > 0 Then Throw New InvalidOperationException(inner.Errors(0).Message)
        Return result
    End Function
    Private Shared Function DataRowNumber(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' row_number(): 1, 2, 3... on each call through the same evaluator.
        Dim count As Object = Nothing
        ev.Parameters.TryGetValue("row_number", count)
        ' The count is kept in ev.Parameters under "row_number", so it goes on from call to call
        ' for as long as that evaluator's parameters are kept.
        ev.Parameters("row_number") = If(count Is Nothing, 1, CInt(count) + 1)
        Return ev.Parameters("row_number")
    End Function
    Private Shared Function Console_Print(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Every argument is written on one line, separated by spaces, with missing values written
        ' as empty text.
        Console.WriteLine(String.Join(" ", a.Select(Function(o) Txt(o))))
        ' The first argument is returned, so print can wrap a value inside a larger expression
        ' without changing its result.
        Return Arg(a, 0)
    End Function
    Private Shared Function Debug(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Same as print, but the line goes to the debug output instead of the console.
        System.Diagnostics.Debug.WriteLine(String.Join(" ", a.Select(Function(o) Txt(o))))
        Return Arg(a, 0)
    End Function
    Private Shared Function CreateToken(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' createToken([length]): random hexadecimal text, 32 characters unless told.
        Dim length As Integer = ToInt(Arg(a, 0, 32))
        ' Each byte gives two hex characters, so (length + 1) \ 2 bytes are enough: a length of 5
        ' takes 3 bytes, whose 6 characters are then cut to 5.
        Dim bytes((length + 1) \ 2 - 1) As Byte
        ' The bytes come from the cryptographic generator, not from the shared Randomizer.
        Using generator As New System.Security.Cryptography.RNGCryptoServiceProvider()
            generator.GetBytes(bytes)
        End Using
        Return String.Concat(bytes.Select(Function(b) b.ToString("x2"))).Substring(0, length)
    End Function
#End Region

#Region "Mathematics"
    Private Shared Function MathAverage(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Same as LinqAverage: every item is made a number and an empty list throws.
        Return Nums(a).Average()
    End Function
    Private Shared Function XmlMeane(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Same result as MathAverage, under another name.
        Return Nums(a).Average()
    End Function
    Private Shared Function MathSum(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return Nums(a).Sum()
    End Function
    Private Shared Function MathSDev(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Standard deviation of a sample.
        Dim values As List(Of Double) = Nums(a)
        Dim mean As Double = values.Average()
        ' The divisor is count − 1 (the sample form). For {2, 4, 6}, the mean is 4, the squares
        ' sum to 8, and 8 / 2 = 4 gives 2; a single value gives 0 / 0, which is NaN.
        Return Math.Sqrt(values.Sum(Function(v) (v - mean) ^ 2) / (values.Count - 1))
    End Function
    Private Shared Function MathMaxValue(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Unlike LinqMax, every item is turned into a number first, so max("10", "9") gives 10.
        Return Nums(a).Max()
    End Function
    Private Shared Function MathMinValue(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return Nums(a).Min()
    End Function
    Private Shared Function math_min(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return Nums(a).Min()
    End Function
    Private Shared Function math_round(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Rounding is away from zero, so 2.5 gives 3, where ToInt would give 2; with no second
        ' argument the places are 0.
        Return Math.Round(Num(a(0)), ToInt(Arg(a, 1, 0)), MidpointRounding.AwayFromZero)
    End Function
    Private Shared Function MathDecimalPlaces(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' d0, d2 ... d10: rounds to as many decimal places as the name of the call says.
        Dim name As String = If(ev.Calls.Count > 0, ev.Calls.Peek(), "d2")
        ' The number of places is read from the called name after its first letter: as d3, the
        ' name "d3" gives 3 places, so 1.2345 becomes 1.235; with no name in ev.Calls, 2 places
        ' are used.
        Return Math.Round(Num(a(0)), Integer.Parse(name.Substring(1), Invariant), MidpointRounding.AwayFromZero)
    End Function
    Private Shared Function MathD(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' d(value[, places]): the value as a decimal number.
        Dim value As Decimal = Convert.ToDecimal(If(TypeOf a(0) Is String, Num(a(0)), a(0)), Invariant)
        If a.Length > 1 Then value = Math.Round(value, ToInt(a(1)), MidpointRounding.AwayFromZero)
        Return value
    End Function
    Private Shared Function Precision(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' precision(value, digits): rounded to that many significant digits.
        Dim value As Double = Num(a(0))
        If value = 0 Then Return 0.0
        Dim digits As Integer = ToInt(a(1))
        ' The scale puts the wanted digits before the decimal point. For 1234.5 with 2 digits,
        ' Log10 is about 3.09, the floor is 3, and 3 + 1 − 2 = 2, so the scale is 100; 12.345
        ' rounds to 12, and the result is 1200.
        Dim scale As Double = 10 ^ (Math.Floor(Math.Log10(Math.Abs(value))) + 1 - digits)
        Return Math.Round(value / scale, MidpointRounding.AwayFromZero) * scale
    End Function
    Private Shared Function truncate(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Truncate cuts toward zero, so −2.5 gives −2, while MathEFloor gives −3.
        Return Math.Truncate(Num(a(0)))
    End Function
    Private Shared Function MathEFloor(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return Math.Floor(Num(a(0)))
    End Function
    Private Shared Function MathDegrees(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return Num(a(0)) * 180 / Math.PI
    End Function
    Private Shared Function MathRadians(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return Num(a(0)) * Math.PI / 180
    End Function
    Private Shared Function MathDelta(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' delta(from, to): the change from the first value to the second.
        Return Num(a(1)) - Num(a(0))
    End Function
    Private Shared Function MathFact(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Dim n As Integer = ToInt(a(0))
        ' The argument is rounded with ToInt before the check, so −0.4 counts as 0 and gives 1.
        If n < 0 Then Throw New ArgumentOutOfRangeException("n", "The factorial needs a number from 0 up.")
        ' The product is a Double, so it does not overflow: beyond 170 it becomes Infinity.
        Dim result As Double = 1
        For i As Integer = 2 To n
            result *= i
        Next
        Return result
    End Function
    Private Shared Function MathLn(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The natural logarithm; 0 gives negative infinity and a negative number gives NaN.
        Return Math.Log(Num(a(0)))
    End Function
    Private Shared Function MathLogBase2(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return Math.Log(Num(a(0)), 2)
    End Function
    Private Shared Function MathPi() As Object
        Return Math.PI
    End Function
    Private Shared Function MathPow(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The complex form is used only when the first argument is complex; pow(2, 10) gives 1024
        ' as a Double.
        If TypeOf a(0) Is Numerics.Complex Then Return Numerics.Complex.Pow(ToComplex(a(0)), ToComplex(a(1)))
        Return Math.Pow(Num(a(0)), Num(a(1)))
    End Function
    Private Shared Function MathSqrt(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        If TypeOf a(0) Is Numerics.Complex Then Return Numerics.Complex.Sqrt(ToComplex(a(0)))
        ' A negative real number gives NaN; sqrt of −4 as a complex number gives 2i.
        Return Math.Sqrt(Num(a(0)))
    End Function
    Private Shared Function app_Random(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' random(): from 0 to 1; random(max), random(min, max): a whole number below max.
        SyncLock Randomizer
            If a.Length = 0 Then Return Randomizer.NextDouble()
            ' The upper bound is left out of the range: random(6) gives 0 to 5, and random(1, 7)
            ' gives 1 to 6.
            If a.Length = 1 Then Return Randomizer.Next(ToInt(a(0)))
            Return Randomizer.Next(ToInt(a(0)), ToInt(a(1)))
        End SyncLock
    End Function
    Private Shared Function StatQuantile(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' quant(list, fraction)
        Return Quantile(ListOf(a(0)).Select(Function(o) Num(o)).ToList(), Num(a(1)))
    End Function
    Private Shared Function StatQuartile(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' quartile(list, 0..4)
        Return Quantile(ListOf(a(0)).Select(Function(o) Num(o)).ToList(), ToInt(a(1)) / 4.0)
    End Function
    Private Shared Function StatQ1(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Like Q3 below, this takes the values through Nums, so the numbers may be given as
        ' arguments or as one list.
        Return Quantile(Nums(a), 0.25)
    End Function
    Private Shared Function StatQ3(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return Quantile(Nums(a), 0.75)
    End Function
#End Region

#Region "Complex numbers and trigonometry"
    Private Shared Function ComplexAdd(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Where any argument is complex, the sum is built from Complex.Zero and every argument is
        ' made complex; otherwise the numbers are added as Doubles.
        If a.Any(Function(o) TypeOf o Is Numerics.Complex) Then Return a.Aggregate(Numerics.Complex.Zero, Function(s, o) s + ToComplex(o))
        Return Nums(a).Sum()
    End Function
    Private Shared Function ComplexSub(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Only the first two arguments take part; the second is subtracted from the first.
        If a.Any(Function(o) TypeOf o Is Numerics.Complex) Then Return ToComplex(a(0)) - ToComplex(a(1))
        Return Num(a(0)) - Num(a(1))
    End Function
    Private Shared Function ComplexPolar(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' polar(magnitude, angle): the complex number.
        Return Numerics.Complex.FromPolarCoordinates(Num(a(0)), Num(a(1)))
    End Function
    Private Shared Function ComplexImag(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' A real number has an imaginary part of 0.
        Return ToComplex(a(0)).Imaginary
    End Function
    Private Shared Function ComplexAngle(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' angle(z) of a complex number, angle(x, y) of a point.
        If a.Length > 1 Then Return Math.Atan2(Num(a(1)), Num(a(0)))
        Return ToComplex(a(0)).Phase
    End Function
    Private Shared Function ComplexSin(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Each trigonometric routine below switches to its complex form only when its first
        ' argument is complex; a real argument is in radians.
        If TypeOf a(0) Is Numerics.Complex Then Return Numerics.Complex.Sin(ToComplex(a(0)))
        Return Math.Sin(Num(a(0)))
    End Function
    Private Shared Function ComplexcCos(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        If TypeOf a(0) Is Numerics.Complex Then Return Numerics.Complex.Cos(ToComplex(a(0)))
        Return Math.Cos(Num(a(0)))
    End Function
    Private Shared Function ComplexTan(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        If TypeOf a(0) Is Numerics.Complex Then Return Numerics.Complex.Tan(ToComplex(a(0)))
        Return Math.Tan(Num(a(0)))
    End Function
    Private Shared Function ComplexAsin(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        If TypeOf a(0) Is Numerics.Complex Then Return Numerics.Complex.Asin(ToComplex(a(0)))
        Return Math.Asin(Num(a(0)))
    End Function
    Private Shared Function ComplexAcos(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        If TypeOf a(0) Is Numerics.Complex Then Return Numerics.Complex.Acos(ToComplex(a(0)))
        Return Math.Acos(Num(a(0)))
    End Function
    Private Shared Function ComplexAtan(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        If TypeOf a(0) Is Numerics.Complex Then Return Numerics.Complex.Atan(ToComplex(a(0)))
        Return Math.Atan(Num(a(0)))
    End Function
#End Region

#Region "Dates"
    Private Shared Function DateDate(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' date(): today; date(text); date(year, month, day)
        If a.Length = 0 Then Return Date.Today
        ' With one or two arguments only the first is read, and its time of day is dropped.
        If a.Length < 3 Then Return ToDate(a(0)).Date
        ' An impossible date, such as the 30th of February, throws.
        Return New Date(ToInt(a(0)), ToInt(a(1)), ToInt(a(2)))
    End Function
    Private Shared Function DateToDate(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' parseDate(text[, format])
        If a.Length > 1 Then Return Date.ParseExact(Txt(a(0)), Txt(a(1)), Invariant)
        Return ToDate(a(0))
    End Function
    Private Shared Function DateToday() As Object
        Return Date.Today
    End Function
    Private Shared Function Time(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' time(): the time of day now; time(hours, minutes, seconds)
        If a.Length = 0 Then Return Date.Now.TimeOfDay
        ' Minutes and seconds default to 0, and every part is rounded with ToInt; the result is a
        ' TimeSpan, not a Date.
        Return New TimeSpan(ToInt(a(0)), ToInt(Arg(a, 1, 0)), ToInt(Arg(a, 2, 0)))
    End Function
    Private Shared Function DateYear(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return ToDate(a(0)).Year
    End Function
    Private Shared Function DateMonth(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return ToDate(a(0)).Month
    End Function
    Private Shared Function DateHour(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return ToDate(a(0)).Hour
    End Function
    Private Shared Function DateMinute(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return ToDate(a(0)).Minute
    End Function
    Private Shared Function DateSecond(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return ToDate(a(0)).Second
    End Function
    Private Shared Function DateWeek(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Weeks start on Monday, and week 1 is the first week that has at least four days in the
        ' new year.
        Return Invariant.Calendar.GetWeekOfYear(ToDate(a(0)), CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)
    End Function
    Private Shared Function DateWeekDay(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' 1 for Sunday to 7 for Saturday.
        Return CInt(ToDate(a(0)).DayOfWeek) + 1
    End Function
    Private Shared Function DateThird(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The third of the year (1 to 3) that the date falls in.
        Return (ToDate(a(0)).Month - 1) \ 4 + 1
    End Function
    Private Shared Function DateEncodeHMS(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' ehms(hours, minutes, seconds): the seconds in all.
        Return ToInt(a(0)) * 3600 + ToInt(Arg(a, 1, 0)) * 60 + Num(Arg(a, 2, 0))
    End Function
    Private Shared Function DateHMS(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' hms(seconds): hh:mm:ss
        Dim span As TimeSpan = TimeSpan.FromSeconds(Num(a(0)))
        ' The hours come from TotalHours, so they do not wrap at 24: 90000 seconds give
        ' "25:00:00".
        Return String.Format(Invariant, "{0:00}:{1:00}:{2:00}", Math.Floor(span.TotalHours), span.Minutes, span.Seconds)
    End Function
#End Region

#Region "Text"
    Private Shared Function StringFormat(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' format(value, format) as in ToString(format), or format("{0}...", values...)
        If a.Length > 1 AndAlso Txt(a(0)).Contains("{0") Then Return String.Format(Invariant, Txt(a(0)), a.Skip(1).ToArray())
        ' Otherwise the second argument is the format: format(3.14159, "0.00") gives "3.14"; with
        ' a value that has no format of its own, the result is its plain text.
        If a.Length > 1 AndAlso TypeOf a(0) Is IFormattable Then Return DirectCast(a(0), IFormattable).ToString(Txt(a(1)), Invariant)
        Return Txt(a(0))
    End Function
    Private Shared Function StringToString(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return StringFormat(a, ev)
    End Function
    Private Shared Function StringTo(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' to(value, "int" | "long" | "double" | "decimal" | "bool" | "date" | "string")
        Select Case Txt(a(1)).ToLowerInvariant()
            Case "int", "integer" : Return ToInt(a(0))
            Case "long" : Return CLng(Num(a(0)))
            Case "double", "float", "number" : Return Num(a(0))
            Case "decimal" : Return CDec(Num(a(0)))
            Case "bool", "boolean" : Return Bool(a(0))
            Case "date", "datetime" : Return ToDate(a(0))
            Case "string", "text" : Return Txt(a(0))
        End Select
        Throw New ArgumentException("Unknown type '" & Txt(a(1)) & "'.")
    End Function
    Private Shared Function StringConcat(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' One list argument is joined item by item: concat([1, 2], "x") gives "12x"... only when
        ' the list is the sole argument; with several arguments each one is written as its own
        ' text.
        Return String.Concat(Items(a).Select(Function(o) Txt(o)))
    End Function
    Private Shared Function XmlTextAppend(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Unlike StringConcat, a list argument is not opened; it is written as its own ToString
        ' text.
        Return String.Concat(a.Select(Function(o) Txt(o)))
    End Function
    Private Shared Function XmlTextChop(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' chop(text[, count]): without its last character(s).
        Dim s As String = Txt(a(0))
        ' One character is removed by default: chop("hello") gives "hell", and a count larger than
        ' the text gives "".
        Return s.Substring(0, Math.Max(0, s.Length - ToInt(Arg(a, 1, 1))))
    End Function
    Private Shared Function StringLength(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' A list gives its number of items; any other value gives the length of its text.
        If IsList(a(0)) Then Return ListOf(a(0)).Count
        Return Txt(a(0)).Length
    End Function
    Private Shared Function StringLeft(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Dim s As String = Txt(a(0))
        ' The count is cut to the length of the text, so left("abc", 10) gives "abc".
        Return s.Substring(0, Math.Min(s.Length, ToInt(a(1))))
    End Function
    Private Shared Function StringTakeChars(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return StringLeft(a, ev)
    End Function
    Private Shared Function StringRight(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Dim s As String = Txt(a(0))
        Dim n As Integer = Math.Min(s.Length, ToInt(a(1)))
        ' right("abcdef", 2) gives "ef"; like left, a count larger than the text gives all of it.
        Return s.Substring(s.Length - n)
    End Function
    Private Shared Function StringSubstring(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' substring(text, start[, length]), start counted from 0.
        If a.Length > 2 Then Return Txt(a(0)).Substring(ToInt(a(1)), ToInt(a(2)))
        Return Txt(a(0)).Substring(ToInt(a(1)))
    End Function
    Private Shared Function StringRemove(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' With a count, that many characters from the start are removed; without one, everything
        ' from the start on is removed.
        If a.Length > 2 Then Return Txt(a(0)).Remove(ToInt(a(1)), ToInt(a(2)))
        Return Txt(a(0)).Remove(ToInt(a(1)))
    End Function
    Private Shared Function StringCharAt(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return Txt(a(0)).Chars(ToInt(a(1))).ToString()
    End Function
    Private Shared Function StringCharCode(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The index defaults to 0, so charCode("A") gives the code of the first character.
        Return AscW(Txt(a(0)).Chars(ToInt(Arg(a, 1, 0))))
    End Function
    Private Shared Function StringConvertToChar(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return ChrW(ToInt(a(0))).ToString()
    End Function
    Private Shared Function StringContains(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' String.Contains compares by character code, so case matters.
        Return Txt(a(0)).Contains(Txt(a(1)))
    End Function
    Private Shared Function StringStartsWith(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Ordinal comparison makes the test the same in every culture and case-sensitive.
        Return Txt(a(0)).StartsWith(Txt(a(1)), StringComparison.Ordinal)
    End Function
    Private Shared Function StringEndsWith(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return Txt(a(0)).EndsWith(Txt(a(1)), StringComparison.Ordinal)
    End Function
    Private Shared Function StringIn(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' in(value, candidate1, candidate2, ...) or in(value, list)
        Return Items(a.Skip(1).ToArray()).Any(Function(o) SameValue(o, a(0)))
    End Function
    Private Shared Function StringItemIn(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' itemIn(item, "a,b,c"[, separator])
        Dim separator As String = Txt(Arg(a, 2, ","))
        ' Every part is trimmed before the comparison but the item is not: itemIn("b", "a, b ,c")
        ' is True, while itemIn(" b", "a,b") is False.
        Return Txt(a(1)).Split(New String() {separator}, StringSplitOptions.None).Any(Function(s) s.Trim() = Txt(a(0)))
    End Function
    Private Shared Function StringDiff(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' diff(text1, text2): where the two first differ, -1 where they are equal.
        Dim x As String = Txt(a(0)), y As String = Txt(a(1))
        For i As Integer = 0 To Math.Min(x.Length, y.Length) - 1
            ' diff("abc", "abd") gives 2.
            If x(i) <> y(i) Then Return i
        Next
        ' Where one text is the start of the other, the result is the length of the shorter one:
        ' diff("ab", "abc") gives 2.
        Return If(x.Length = y.Length, -1, Math.Min(x.Length, y.Length))
    End Function
    Private Shared Function StringLowerCase(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Invariant case rules give the same result on every machine.
        Return Txt(a(0)).ToLower(Invariant)
    End Function
    Private Shared Function StringUpperCase(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return Txt(a(0)).ToUpper(Invariant)
    End Function
    Private Shared Function StringNumericCode(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' upperCaseAscii: upper case of the letters a to z only.
        Return New String(Txt(a(0)).Select(Function(c) If(c >= "a"c AndAlso c <= "z"c, Char.ToUpperInvariant(c), c)).ToArray())
    End Function
    Private Shared Function StringTitleCase(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The text is lower-cased first because ToTitleCase leaves words in capitals unchanged;
        ' this way "HELLO world" becomes "Hello World".
        Return Invariant.TextInfo.ToTitleCase(Txt(a(0)).ToLower(Invariant))
    End Function
    Private Shared Function StringTrim(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return Txt(a(0)).Trim()
    End Function
    Private Shared Function StringMirror(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The characters are put in reverse order: "abc" gives "cba".
        Return New String(Txt(a(0)).Reverse().ToArray())
    End Function
    Private Shared Function StringReplace(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The search is literal text, not a pattern; every match is replaced.
        Return Txt(a(0)).Replace(Txt(a(1)), Txt(a(2)))
    End Function
    Private Shared Function app_Replace(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' replaceAll(text, pattern, replacement) with a regular expression.
        Return Regex.Replace(Txt(a(0)), Txt(a(1)), Txt(a(2)))
    End Function
    Private Shared Function app_ReplaceFirst(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The count of 1 stops after the first match.
        Return New Regex(Txt(a(1))).Replace(Txt(a(0)), Txt(a(2)), 1)
    End Function
    Private Shared Function app_ReplaceLast(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Dim s As String = Txt(a(0)), find As String = Txt(a(1))
        Dim at As Integer = s.LastIndexOf(find, StringComparison.Ordinal)
        ' An empty search text or no match gives the text back unchanged.
        If at < 0 OrElse find.Length = 0 Then Return s
        ' Literal text is replaced at its last place: replaceLast("a-b-c", "-", "+") gives
        ' "a-b+c".
        Return s.Substring(0, at) & Txt(a(2)) & s.Substring(at + find.Length)
    End Function
    Private Shared Function StringQuote(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Quotes inside are doubled: the text He said "hi" becomes "He said ""hi""" with the outer
        ' quotes added.
        Return """" & Txt(a(0)).Replace("""", """""") & """"
    End Function
    Private Shared Function StringShorten(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' shorten(text, length): cut to the length, ending in "..." where cut.
        Dim s As String = Txt(a(0))
        Dim n As Integer = ToInt(a(1))
        If s.Length <= n Then Return s
        ' The three dots count toward the length: shorten("abcdefgh", 5) gives "ab...". When the
        ' length is below 3, the result is "..." alone.
        Return s.Substring(0, Math.Max(0, n - 3)) & "..."
    End Function
    Private Shared Function StringShuffle(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        SyncLock Randomizer
            ' The keys are drawn inside the SyncLock because ToArray runs the ordering there; a
            ' text shuffles its characters, and anything else shuffles its items.
            If TypeOf a(0) Is String Then Return New String(CStr(a(0)).OrderBy(Function(c) Randomizer.Next()).ToArray())
            Return Items(a).OrderBy(Function(o) Randomizer.Next()).ToArray()
        End SyncLock
    End Function
    Private Shared Function StringSort(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' A single text sorts its characters: sort("cab") gives "abc"; anything else is ordered by
        ' Sorted.
        If a.Length = 1 AndAlso TypeOf a(0) Is String Then Return New String(CStr(a(0)).OrderBy(Function(c) c).ToArray())
        Return Sorted(Items(a)).ToArray()
    End Function
    Private Shared Function StringSqueeze(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' squeeze("aaabbc") = "abc": runs of one character become one.
        Return Regex.Replace(Txt(a(0)), "(.)\1+", "$1", RegexOptions.Singleline)
    End Function
    Private Shared Function XmlNormal(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' normal(text): white space trimmed and each run of it made one space.
        Return Regex.Replace(Txt(a(0)).Trim(), "\s+", " ")
    End Function
    Private Shared Function StringTab(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The count defaults to 1, and so does the count of space below.
        Return New String(ControlChars.Tab, ToInt(Arg(a, 0, 1)))
    End Function
    Private Shared Function space(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        Return New String(" "c, ToInt(Arg(a, 0, 1)))
    End Function
    Private Shared Function StringTokenize(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' tokenize(text[, pattern]): the parts between matches of the pattern (white space unless told).
        Return Regex.Split(Txt(a(0)).Trim(), Txt(Arg(a, 1, "\s+"))).Cast(Of Object)().ToArray()
    End Function
    Private Shared Function XmlToken(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' token(text, index[, separator]): the part at index (from 0).
        Dim parts() As String
        If a.Length > 2 Then
            ' A separator splits on that literal text, without trimming: token("a;b", 0, ";")
            ' gives "a".
            parts = Txt(a(0)).Split(New String() {Txt(a(2))}, StringSplitOptions.None)
        Else
            ' Without a separator the parts are the words, as in tokenize: token("a b c", 1) gives
            ' "b"; an index outside the parts throws.
            parts = Regex.Split(Txt(a(0)).Trim(), "\s+")
        End If
        Return parts(ToInt(a(1)))
    End Function
    Private Shared Function StringSequence(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' serial(start, count[, step])
        Dim start As Double = Num(a(0)), stepBy As Double = Num(Arg(a, 2, 1))
        ' serial(1, 3, 0.5) gives {1, 1.5, 2}; the step defaults to 1.
        Return Enumerable.Range(0, ToInt(a(1))).Select(Function(i) CObj(start + i * stepBy)).ToArray()
    End Function
    Private Shared Function StringPrettyPrint(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' pretty(text): XML or JSON laid out with indents.
        Dim s As String = Txt(a(0)).Trim()
        ' Text that starts with "<" is read as XML; anything else is read as JSON, and text that
        ' is neither throws from the parser.
        If s.StartsWith("<") Then Return XDocument.Parse(s).ToString()
        Return Newtonsoft.Json.Linq.JToken.Parse(s).ToString(Newtonsoft.Json.Formatting.Indented)
    End Function
    Private Shared Function StringLatin_1(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The text as Latin-1 holds it: characters outside it become '?'.
        Dim latin As Encoding = Encoding.GetEncoding("ISO-8859-1")
        ' Encoding to bytes and back again turns each character that Latin-1 cannot hold into "?".
        Return latin.GetString(latin.GetBytes(Txt(a(0))))
    End Function
    Private Shared Function char_Fold(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' fold("Crème") = "Creme": letters without their accents.
        Dim decomposed As String = Txt(a(0)).Normalize(NormalizationForm.FormD)
        ' FormD splits a letter from its accents, which are NonSpacingMark characters; dropping
        ' them and joining again with FormC gives the plain letters.
        Return New String(decomposed.Where(Function(c) CharUnicodeInfo.GetUnicodeCategory(c) <> UnicodeCategory.NonSpacingMark).ToArray()).Normalize(NormalizationForm.FormC)
    End Function
    Private Shared Function StringToUTF8(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The result is a Byte array, not text.
        Return Encoding.UTF8.GetBytes(Txt(a(0)))
    End Function
    Private Shared Function HTMLEncode(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' "<a>" becomes "&lt;a&gt;".
        Return Net.WebUtility.HtmlEncode(Txt(a(0)))
    End Function
    Private Shared Function XmlLaTex(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' lat(text): the text with the characters that LaTeX treats specially escaped.
        Dim sb As New StringBuilder()
        For Each c As Char In Txt(a(0))
            Select Case c
                ' Each character is looked at once, so the braces this line adds are not escaped
                ' again: "50% & $5" becomes "50\% \& \$5".
                Case "\"c : sb.Append("\textbackslash{}")
                Case "~"c : sb.Append("\textasciitilde{}")
                Case "^"c : sb.Append("\textasciicircum{}")
                Case "&"c, "%"c, "$"c, "#"c, "_"c, "{"c, "}"c : sb.Append("\"c).Append(c)
                Case Else : sb.Append(c)
            End Select
        Next
        Return sb.ToString()
    End Function
    Private Shared Function XmlInitials(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The first letter of each word, in capitals: "hello big world" gives "HBW".
        Return String.Concat(Regex.Split(Txt(a(0)).Trim(), "\s+").Where(Function(w) w.Length > 0).Select(Function(w) Char.ToUpperInvariant(w(0))))
    End Function
    Private Shared Function XmlSoundex(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Only the letters A to Z are kept, in capitals, so digits, spaces and accented letters
        ' are dropped before coding.
        Dim word As String = New String(Txt(a(0)).ToUpperInvariant().Where(Function(c) c >= "A"c AndAlso c <= "Z"c).ToArray())
        If word.Length = 0 Then Return ""
        Const codes As String = "01230120022455012623010202"
        Dim sb As New StringBuilder(word(0).ToString())
        ' The code table holds one digit per letter from A to Z and is indexed by the letter minus
        ' "A".
        Dim last As Char = codes(AscW(word(0)) - AscW("A"c))
        For i As Integer = 1 To word.Length - 1
            Dim c As Char = word(i)
            Dim code As Char = codes(AscW(c) - AscW("A"c))
            ' A letter is written only when its code is not "0" and differs from the code just
            ' before it; a letter with code "0" is not written but still becomes the last code, so
            ' equal codes on either side of it are both written.
            If code <> "0"c AndAlso code <> last Then sb.Append(code)
            ' H and W do not part two letters of the same code.
            If c <> "H"c AndAlso c <> "W"c Then last = code
            If sb.Length = 4 Then Exit For
        Next
        ' Short results are filled with zeros to four characters; the first letter is always kept
        ' as it is.
        Return sb.ToString().PadRight(4, "0"c)
    End Function
    Private Shared Function StringNumberToWords(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The fraction is dropped first, so 12.9 gives "twelve".
        Return NumberToWords(CLng(Math.Truncate(Num(a(0)))))
    End Function
    Private Shared Function NumberToWords(ByVal n As Long) As String
        Dim ones() As String = {"zero", "one", "two", "three", "four", "five", "six", "seven", "eight", "nine", "ten", _
            "eleven", "twelve", "thirteen", "fourteen", "fifteen", "sixteen", "seventeen", "eighteen", "nineteen"}
        Dim tens() As String = {"", "", "twenty", "thirty", "forty", "fifty", "sixty", "seventy", "eighty", "ninety"}
        ' −5 gives "minus five".
        If n < 0 Then Return "minus " & NumberToWords(-n)
        If n < 20 Then Return ones(CInt(n))
        If n < 100 Then Return tens(CInt(n \ 10)) & If(n Mod 10 > 0, "-" & ones(CInt(n Mod 10)), "")
        ' Hundreds put "and" before the rest: 342 gives "three hundred and forty-two".
        If n < 1000 Then Return ones(CInt(n \ 100)) & " hundred" & If(n Mod 100 > 0, " and " & NumberToWords(n Mod 100), "")
        Dim scales() As Long = {1000000000000L, 1000000000L, 1000000L, 1000L}
        Dim names() As String = {" trillion", " billion", " million", " thousand"}
        For i As Integer = 0 To scales.Length - 1
            If n >= scales(i) Then
                Dim rest As Long = n Mod scales(i)
                ' The largest scale that fits is written first and the rest is worked out again.
                ' For 1005 the rest is 5, below 100, so "and" is used: "one thousand and five";
                ' for 1250 it gives "one thousand two hundred and fifty".
                Return NumberToWords(n \ scales(i)) & names(i) & If(rest = 0, "", If(rest < 100, " and ", " ") & NumberToWords(rest))
            End If
        Next
        Return ""
    End Function
    Private Shared Function Safe(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' safe(text): fit for a file name; the characters a file name can not hold become '_'.
        Dim invalid() As Char = IO.Path.GetInvalidFileNameChars().Concat({"\"c, "/"c, ":"c, "*"c, "?"c, """"c, "<"c, ">"c, "|"c}).ToArray()
        ' Each such character becomes "_": "a/b:c" gives "a_b_c".
        Return New String(Txt(a(0)).Select(Function(c) If(invalid.Contains(c), "_"c, c)).ToArray())
    End Function
    Private Shared Function safeupper(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The file-safe text in capitals.
        Return CStr(Safe(a, ev)).ToUpperInvariant()
    End Function
    Private Shared Function parseBool(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The text is trimmed and lower-cased, so " YES " is True; empty text is False.
        Select Case Txt(a(0)).Trim().ToLowerInvariant()
            Case "true", "yes", "y", "on", "1" : Return True
            Case "false", "no", "n", "off", "0", "" : Return False
        End Select
        ' Any other word throws instead of guessing.
        Throw New FormatException("'" & Txt(a(0)) & "' is not True or False.")
    End Function
    Private Shared Function parseDouble(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Thousands separators are allowed: "1,234.5" gives 1234.5.
        Return Double.Parse(Txt(a(0)), NumberStyles.Float Or NumberStyles.AllowThousands, Invariant)
    End Function
    Private Shared Function parseInt(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' parseInt(text[, base])
        If a.Length > 1 Then Return Convert.ToInt64(Txt(a(0)).Trim(), ToInt(a(1)))
        ' Without a base, the text is read as a whole number in the invariant culture, so "1.5"
        ' throws.
        Return Long.Parse(Txt(a(0)).Trim(), NumberStyles.Integer, Invariant)
    End Function
#End Region

#Region "Values and XML"
    Private Shared Function XmlCoalesce(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' The first value that is not blank; "" is passed over here, unlike in try, and with none
        ' the result is Nothing.
        Return a.FirstOrDefault(Function(o) Not IsBlank(o))
    End Function
    Private Shared Function XmlNVL(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' When the first value is blank, the second is given, or Nothing without one.
        Return If(IsBlank(a(0)), Arg(a, 1), a(0))
    End Function
    Private Shared Function XmlDefault(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' Same as XmlNVL under another name.
        Return If(IsBlank(a(0)), Arg(a, 1), a(0))
    End Function
    Private Shared Function XmlNull() As Object
        Return Nothing
    End Function
    Private Shared Function XmlZero(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' zero(value): 0 in place of a value that is not there.
        Return If(IsBlank(Arg(a, 0)), 0, a(0))
    End Function
    Private Shared Function XmlUnset(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' unset(value): True where the value is not there or is zero.
        Dim value As Object = Arg(a, 0)
        If IsBlank(value) Then Return True
        Dim number As Double
        ' A value that reads as the number 0 counts as unset: 0, "0" and "0.0" give True, while
        ' "abc" gives False.
        Return Double.TryParse(Txt(value), NumberStyles.Float, Invariant, number) AndAlso number = 0
    End Function
    Private Shared Function XmlDiste(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' dist(list): its distinct values.
        Return LinqDistinct(a, ev)
    End Function
    Private Shared Function XmlEnumerate(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' enumerate(list): pairs of the position (from 0) and the item.
        Return Items(a).Select(Function(o, i) CObj(New Object() {i, o})).ToArray()
    End Function
    Private Shared Function XmlName(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' name(text): the text made a valid XML name.
        Return Xml.XmlConvert.EncodeLocalName(Txt(a(0)))
    End Function
    Private Shared Function XmlXPath(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' xpath(xml, expression): the value of the expression; a node set gives the texts of its nodes.
        Dim navigator As Xml.XPath.XPathNavigator = New Xml.XPath.XPathDocument(New IO.StringReader(Txt(a(0)))).CreateNavigator()
        Dim result As Object = navigator.Evaluate(Txt(a(1)))
        Dim nodes As Xml.XPath.XPathNodeIterator = TryCast(result, Xml.XPath.XPathNodeIterator)
        ' A number, text or Boolean result is returned as it is: "count(//b)" gives a Double.
        If nodes Is Nothing Then Return result
        Dim values As New List(Of Object)
        While nodes.MoveNext()
            values.Add(nodes.Current.Value)
        End While
        ' A node set with one node gives its text alone; one with several gives an array of texts,
        ' and an empty set gives an empty array.
        If values.Count = 1 Then Return values(0)
        Return values.ToArray()
    End Function
    Private Shared Function ioFiles(ByVal a As Object(), ByVal ev As TreeEvaluator) As Object
        ' files(folder[, pattern])
        Return IO.Directory.GetFiles(Txt(a(0)), Txt(Arg(a, 1, "*"))).Cast(Of Object)().ToArray()
    End Function
#End Region

End Class
