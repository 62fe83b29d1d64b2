' Keeps a table of named routines, a dictionary from a name to a FunctionBase delegate, with one
' shared default instance and an Initialize routine that fills an instance. Defaults builds its
' instance once through CreateDefaults and hands that same object to every later caller.
' Initialize first binds a fixed set of names, many of them aliases that share one routine. It
' then lets AddLibrary register the members of five [Function] library classes. Only after that
' does it add len, max and mid, and mid copies an entry the libraries must already have created.
Imports System.Collections.Generic
Imports System.Math
Imports MIROVAN.XPath
Imports System.Security.Cryptography
Imports Newtonsoft.Json


    Partial Public Class Functions
        Inherits Dictionary(Of String, FunctionBase)

        ''' <summary>
        ''' Holds the shared table behind Defaults; it stays Nothing until the first read of that
        ''' property.
        ''' </summary>
        Private Shared __DefaultFunctions As Functions
        ''' <summary>
        ''' Returns one shared table for every caller: the first read builds it with CreateDefaults
        ''' and stores it in __DefaultFunctions, and each later read returns that same object, so
        ''' entries added to or removed from it are seen by all code that reads Defaults.
        ''' </summary>
        Public Shared ReadOnly Property Defaults() As Functions
            Get
                ' The Nothing test is what keeps CreateDefaults to a single call; if
                ' CreateDefaults returned Nothing, the next read would call it again.
                If __DefaultFunctions Is Nothing Then __DefaultFunctions = CreateDefaults()
                Return __DefaultFunctions
            End Get
        End Property


        ''' <summary>
        ''' Fills this table with every built-in name. Each entry here goes in through
        ''' Dictionary.Add, which throws ArgumentException when the key already exists, so
        ''' Initialize must run on a table that holds none of these names, and a second call fails
        ''' at the first one. Where a routine is listed under several names, each name is a separate
        ''' key bound to the same routine.
        ''' </summary>
        Public Sub Initialize()

            ' The Pascal-case names form a block of their own. Later lines add lower-case keys
            ' such as aggregate, where and max for some of the same routines, so the table must
            ' compare keys case-sensitively; under a comparer that ignores case those pairs would
            ' collide and Add would throw.
            Me.Add("Aggregate", AddressOf LinqAggregate)
            Me.Add("All", AddressOf LinqAll)
            Me.Add("Any", AddressOf LinqAny)
            ' Average binds LinqAverage, while avg and average further down bind MathAverage, so
            ' the two spellings reach different routines.
            Me.Add("Average", AddressOf LinqAverage)
            Me.Add("Concat", AddressOf LinqConcat)
            Me.Add("Contains", AddressOf LinqContains)
            Me.Add("Count", AddressOf LinqCount)
            Me.Add("Distinct", AddressOf LinqDistinct)
            Me.Add("ElementAt", AddressOf LinqElementAt)
            Me.Add("ElementAtOrDefault", AddressOf LinqElementAtOrDefault)
            Me.Add("Empty", AddressOf LinqEmpty)
            Me.Add("Except", AddressOf LinqExcept)
            Me.Add("FirstOrDefault", AddressOf LinqFirstOrDefault)
            Me.Add("First", AddressOf LinqFirst)
            Me.Add("Intersect", AddressOf LinqIntersect)
            Me.Add("LongCount", AddressOf LinqLongCount)
            ' Max and Min bind the Linq routines; lower-case min binds math_min instead, while
            ' lower-case max, added after the library loop, binds LinqMax again.
            Me.Add("Max", AddressOf LinqMax)
            Me.Add("Min", AddressOf LinqMin)
            Me.Add("OfType", AddressOf LinqOfType)
            Me.Add("Project", AddressOf LinqProject)
            Me.Add("Range", AddressOf LinqRange)
            Me.Add("Repeat", AddressOf LinqRepeat)
            Me.Add("Reverse", AddressOf LinqReverse)
            Me.Add("SequenceEqual", AddressOf LinqSequenceEqual)
            Me.Add("Single", AddressOf LinqSingle)
            Me.Add("SingleOrDefault", AddressOf LinqSingleOrDefault)
            Me.Add("Skip", AddressOf LinqSkip)
            Me.Add("SkipWhile", AddressOf LinqSkipWhile)
            Me.Add("Sum", AddressOf LinqSum)
            Me.Add("Take", AddressOf LinqTake)
            Me.Add("TakeWhile", AddressOf LinqTakeWhile)
            Me.Add("ToArray", AddressOf LinqToArray)
            Me.Add("ToList", AddressOf LinqToList)
            Me.Add("Union", AddressOf LinqUnion)
            Me.Add("Where", AddressOf LinqWhere)

            Me.Add("abs", AddressOf GeneralAbs)
            Me.Add("acos", AddressOf ComplexAcos)
            Me.Add("add", AddressOf ComplexAdd)
            Me.Add("aggregate", AddressOf LinqAggregate)
            Me.Add("and", AddressOf GeneralAnd)
            Me.Add("angle", AddressOf ComplexAngle)
            Me.Add("append", AddressOf XmlTextAppend)
            Me.Add("apply", AddressOf UtilApply)
            Me.Add("arg", AddressOf FlowArg)
            Me.Add("asin", AddressOf ComplexAsin)
            Me.Add("atan", AddressOf ComplexAtan)
            Me.Add("avg", AddressOf MathAverage)
            Me.Add("average", AddressOf MathAverage)
            Me.Add("base36", AddressOf UtilsBinary)

            Me.Add("char", AddressOf StringConvertToChar)
            Me.Add("charCode", AddressOf StringCharCode)
            Me.Add("chop", AddressOf XmlTextChop)
            Me.Add("charAt", AddressOf StringCharAt)
            ' choose, else, if and iif are four keys for FlowSwitch; selectCase goes to
            ' FlowSelectCase, a separate routine.
            Me.Add("choose", AddressOf FlowSwitch)
            Me.Add("code", AddressOf EvaluationCode)
            Me.Add("coalesce", AddressOf XmlCoalesce)
            Me.Add("concat", AddressOf StringConcat)
            Me.Add("contains", AddressOf StringContains)
            Me.Add("cos", AddressOf ComplexcCos)
            Me.Add("createToken", AddressOf CreateToken)

            Me.Add("d", AddressOf MathD)
            ' d0 to d10 are six keys for the one routine MathDecimalPlaces; the table stores
            ' nothing per key beyond that delegate.
            Me.Add("d0", AddressOf MathDecimalPlaces)
            Me.Add("d2", AddressOf MathDecimalPlaces)
            Me.Add("d4", AddressOf MathDecimalPlaces)
            Me.Add("d6", AddressOf MathDecimalPlaces)
            Me.Add("d8", AddressOf MathDecimalPlaces)
            Me.Add("d10", AddressOf MathDecimalPlaces)
            Me.Add("date", AddressOf DateDate)
            Me.Add("debug", AddressOf Debug)
            Me.Add("default", AddressOf XmlDefault)
            Me.Add("degrees", AddressOf MathDegrees)
            Me.Add("delta", AddressOf MathDelta)
            Me.Add("desc", AddressOf LinqOrderByDescending)
            Me.Add("diff", AddressOf StringDiff)
            Me.Add("dist", AddressOf XmlDiste)

            Me.Add("efloor", AddressOf MathEFloor)
            Me.Add("ehms", AddressOf DateEncodeHMS)
            Me.Add("else", AddressOf FlowSwitch)
            Me.Add("endsWith", AddressOf StringEndsWith)
            Me.Add("enumerate", AddressOf XmlEnumerate)

            Me.Add("fact", AddressOf MathFact)
            Me.Add("factorial", AddressOf MathFact)
            Me.Add("files", AddressOf ioFiles)
            Me.Add("fold", AddressOf char_Fold)
            Me.Add("format", AddressOf StringFormat)
            Me.Add("function", AddressOf Sys_Function)

            Me.Add("getvariable", AddressOf Foundation_GetVarriable)
            Me.Add("gt", AddressOf GeneralGreaterThan)

            Me.Add("hour", AddressOf DateHour)
            Me.Add("hms", AddressOf DateHMS)
            Me.Add("html", AddressOf HTMLEncode)

            Me.Add("ifAnd", AddressOf ucaseIfAnd)
            Me.Add("ifOr", AddressOf ucaseIfOr)
            Me.Add("ifNot", AddressOf ucaseIfNot)
            Me.Add("imag", AddressOf ComplexImag)
            Me.Add("if", AddressOf FlowSwitch)
            Me.Add("in", AddressOf StringIn)
            Me.Add("iif", AddressOf FlowSwitch)
            Me.Add("initials", AddressOf XmlInitials)
            ' isNaN and isError share GeneralNaN, and isEmpty and isNotEmpty below reuse
            ' GeneralIsNull and GeneralIsNotNull, so each pair answers alike.
            Me.Add("isNaN", AddressOf GeneralNaN)
            Me.Add("isError", AddressOf GeneralNaN)
            Me.Add("isNull", AddressOf GeneralIsNull)
            Me.Add("isNotNull", AddressOf GeneralIsNotNull)
            Me.Add("isEmpty", AddressOf GeneralIsNull)
            Me.Add("isNotEmpty", AddressOf GeneralIsNotNull)
            Me.Add("itemAt", AddressOf UtilsItemAt)
            Me.Add("itemIn", AddressOf StringItemIn)
            ' izero and unset both bind XmlUnset; zero, at the end of the list, binds a different
            ' routine, XmlZero.
            Me.Add("izero", AddressOf XmlUnset)

            Me.Add("lat", AddressOf XmlLaTex)
            Me.Add("latin", AddressOf StringLatin_1)
            Me.Add("left", AddressOf StringLeft)
            Me.Add("length", AddressOf StringLength)
            Me.Add("ln", AddressOf MathLn)
            Me.Add("l2", AddressOf MathLogBase2)
            Me.Add("lowerCase", AddressOf StringLowerCase)

            ' maxDim and maxValue share MathMaxValue, as minDim and minValue share MathMinValue.
            Me.Add("maxDim", AddressOf MathMaxValue)
            Me.Add("maxValue", AddressOf MathMaxValue)
            Me.Add("mean", AddressOf XmlMeane)
            Me.Add("min", AddressOf math_min)
            Me.Add("minDim", AddressOf MathMinValue)
            Me.Add("minValue", AddressOf MathMinValue)
            Me.Add("minute", AddressOf DateMinute)
            Me.Add("mirror", AddressOf StringMirror)
            Me.Add("month", AddressOf DateMonth)

            Me.Add("name", AddressOf XmlName)
            Me.Add("nor", AddressOf GeneralNor)
            Me.Add("not", AddressOf GeneralNot)
            Me.Add("normal", AddressOf XmlNormal)
            Me.Add("null", AddressOf XmlNull)
            Me.Add("nvl", AddressOf XmlNVL)

            Me.Add("or", AddressOf GeneralOr)

            ' Three spellings of the parse-Boolean name all bind parseBool.
            Me.Add("parseBOOLEAN", AddressOf parseBool)
            Me.Add("parseBoolean", AddressOf parseBool)
            Me.Add("parseBool", AddressOf parseBool)
            Me.Add("parseDATE", AddressOf DateToDate)
            Me.Add("parseDate", AddressOf DateToDate)
            Me.Add("parseFLOAT", AddressOf parseDouble)
            Me.Add("parseFloat", AddressOf parseDouble)
            Me.Add("parseDOUBLE", AddressOf parseDouble)
            Me.Add("parseDouble", AddressOf parseDouble)
            ' Visual Basic ignores case in identifiers, so AddressOf parseINT and AddressOf
            ' parseInt name the same method; the two keys differ only in case and reach one
            ' routine.
            Me.Add("parseINT", AddressOf parseINT)
            Me.Add("parseInt", AddressOf parseInt)
            ' parseIntegerr is kept exactly as spelled; a lookup has to use this key letter for
            ' letter to reach parseInt.
            Me.Add("parseIntegerr", AddressOf parseInt)
            ' StringToString is reachable under five keys: parseSTRING, parseString, string, str
            ' and toString.
            Me.Add("parseSTRING", AddressOf StringToString)
            Me.Add("parseString", AddressOf StringToString)
            Me.Add("pi", AddressOf MathPi)
            Me.Add("polar", AddressOf ComplexPolar)
            Me.Add("pow", AddressOf MathPow)
            Me.Add("precision", AddressOf Precision)

            Me.Add("pretty", AddressOf StringPrettyPrint)
            Me.Add("print", AddressOf Console_Print)

            Me.Add("q1", AddressOf StatQ1)
            Me.Add("q3", AddressOf StatQ3)
            Me.Add("quant", AddressOf StatQuantile)
            Me.Add("quart", AddressOf StatQuartile)
            Me.Add("quartile", AddressOf StatQuartile)
            Me.Add("quote", AddressOf StringQuote)

            Me.Add("radians", AddressOf MathRadians)
            Me.Add("random", AddressOf app_Random)
            Me.Add("repeat", AddressOf UtilRepeat)
            Me.Add("replace", AddressOf StringReplace)
            Me.Add("replaceAll", AddressOf app_Replace)
            Me.Add("replaceFirst", AddressOf app_ReplaceFirst)
            Me.Add("replaceLast", AddressOf app_ReplaceLast)
            Me.Add("rest", AddressOf UtilRest)
            Me.Add("round", AddressOf math_round)
            Me.Add("row_number", AddressOf DataRowNumber)

            Me.Add("safe", AddressOf Safe)
            Me.Add("safeupper", AddressOf safeupper)
            Me.Add("second", AddressOf DateSecond)
            Me.Add("selectCase", AddressOf FlowSelectCase)
            Me.Add("sin", AddressOf ComplexSin)
            Me.Add("shorten", AddressOf StringShorten)
            Me.Add("shuffle", AddressOf StringShuffle)
            Me.Add("soundex", AddressOf XmlSoundex)
            Me.Add("space", AddressOf space)
            Me.Add("sqrt", AddressOf MathSqrt)
            Me.Add("srt", AddressOf StringSort)
            Me.Add("squeeze", AddressOf StringSqueeze)
            Me.Add("remove", AddressOf StringRemove)
            Me.Add("right", AddressOf StringRight)
            Me.Add("sdev", AddressOf MathSDev)
            Me.Add("serial", AddressOf StringSequence)
            Me.Add("startsWith", AddressOf StringStartsWith)
            Me.Add("string", AddressOf StringToString)
            Me.Add("str", AddressOf StringToString)
            Me.Add("sub", AddressOf ComplexSub)
            Me.Add("substring", AddressOf StringSubstring)
            ' sum binds MathSum while Sum above binds LinqSum, another pair where case alone picks
            ' the routine.
            Me.Add("sum", AddressOf MathSum)

            Me.Add("tab", AddressOf StringTab)
            Me.Add("take", AddressOf StringTakeChars)
            Me.Add("tan", AddressOf ComplexTan)
            Me.Add("third", AddressOf DateThird)
            Me.Add("title", AddressOf StringTitleCase)
            Me.Add("to", AddressOf StringTo)
            Me.Add("token", AddressOf XmlToken)
            Me.Add("toLatin1", AddressOf StringLatin_1)
            Me.Add("trim", AddressOf StringTrim)
            Me.Add("time", AddressOf Time)
            Me.Add("tokenize", AddressOf StringTokenize)
            Me.Add("toNaryFromThis", AddressOf NumericRadixToThis)
            Me.Add("toString", AddressOf StringToString)
            Me.Add("toWords", AddressOf StringNumberToWords)
            Me.Add("today", AddressOf DateToday)
            Me.Add("truncate", AddressOf truncate)
            Me.Add("try", AddressOf GeneralTry)

            Me.Add("upperCase", AddressOf StringUpperCase)
            Me.Add("unset", AddressOf XmlUnset)
            Me.Add("upperCaseAscii", AddressOf StringNumericCode)
            Me.Add("utf8", AddressOf StringToUTF8)
            Me.Add("val", AddressOf ValueX)
            Me.Add("vct", AddressOf vector)
            Me.Add("vector", AddressOf vector)

            Me.Add("week", AddressOf DateWeek)
            Me.Add("weekday", AddressOf DateWeekDay)
            ' where repeats the LinqWhere binding of Where under the lower-case key.
            Me.Add("where", AddressOf LinqWhere)

            Me.Add("xor", AddressOf GeneralXor)
            Me.Add("xpath", AddressOf XmlXPath)

            Me.Add("year", AddressOf DateYear)

            Me.Add("zero", AddressOf XmlZero)

            ' The [Function] library classes' functions, under their own names where no routine
            ' above has the name; then the lower-case names the list offers for them.
            For Each library As Type In New Type() {GetType([Function].String), GetType([Function].Finance), GetType([Function].Date), GetType([Function].Trigonometric), GetType([Function].Statistic)}
                ' AddLibrary runs only after every fixed name above is in place, and the five
                ' library types are handed to it in the array's order.
                Me.AddLibrary(library)
            Next
            ' len, max and mid follow the loop and still use Add, so a library that had already
            ' registered any of these exact keys would make Add throw here.
            Me.Add("len", AddressOf StringLength)
            Me.Add("max", AddressOf LinqMax)
            ' mid copies the delegate already stored under Mid, so both keys call the same
            ' routine; the indexer throws KeyNotFoundException if no Mid entry exists yet, which
            ' is why this line must come after the library loop.
            Me.Add("mid", Me("Mid"))

        End Sub

    End Class

