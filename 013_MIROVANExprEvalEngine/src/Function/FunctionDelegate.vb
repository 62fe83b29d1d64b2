' Supplies string, trigonometric and XML functions as shared methods that each take their
' arguments as one Object array and return a single value. Each class validates its license in a
' shared constructor, so the check runs once, before the class is first used. The string functions
' read arguments through private helpers that treat a missing or Nothing argument as empty text or
' 0 and expand list arguments one level. The trigonometric and XML functions index the array
' directly and convert with Convert. Many functions also have a typed overload that holds the
' logic, which the array form calls after converting its arguments.
Imports System.ComponentModel
Imports System.Xml
Namespace [Function]

    ''' <summary>
    ''' Text functions whose Object-array forms read arguments through ArgText, ArgInt and Items, so
    ''' a missing or Nothing argument counts as empty text or 0 instead of throwing.
    ''' </summary>
    <LicenseProvider(GetType(MIROVAN.ExprEvalEngine.Licensing.MIROVANLicenseProvider))> Public Class [String] : Inherits FunctionDelegate
        ''' <summary>
        ''' LicenseManager.Validate throws a LicenseException when no valid license is granted;
        ''' raised inside a shared constructor, it surfaces as a TypeInitializationException on
        ''' first use of the class, which then stays unusable for the life of the application
        ''' domain.
        ''' </summary>
        Shared Sub New()
            LicenseManager.Validate(GetType([String]))
        End Sub
        ''' <summary>
        ''' Each constructor hands its arguments unchanged to the base constructor of the same
        ''' shape; Bitwize and FlagIs default to 0.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal _name As String)
            MyBase.New(_name)
        End Sub
        Public Sub New(ByVal _name As String, ByVal _indirect As [Delegate], Optional ByVal Bitwize As Integer = 0, Optional ByVal FlagIs As Integer = 0)
            MyBase.New(_name, _indirect, Bitwize, FlagIs)
        End Sub
        Public Sub New(ByVal _name As String, ByVal _help As String, ByVal _indirect As [Delegate], Optional ByVal Bitwize As Integer = 0, Optional ByVal FlagIs As Integer = 0)
            MyBase.New(_name, _help, _indirect, Bitwize, FlagIs)
        End Sub

        Public Shared Function Left(ByVal e() As Object) As Object
            Dim t As String = ArgText(e, 0)
                        ' The count is clamped to 0 through the text length, so Left("abcdef", 10)
                        ' gives "abcdef" and a negative count gives "" instead of an exception.
                        Return t.Substring(0, System.Math.Max(0, System.Math.Min(ArgInt(e, 1), t.Length)))
        End Function
        Public Shared Function Trim(ByVal e() As Object) As Object
            Return ArgText(e, 0).Trim()
        End Function
        Public Shared Function LTrim(ByVal e() As Object) As Object
            Return ArgText(e, 0).TrimStart()
        End Function
        Public Shared Function LPad(ByVal e() As Object) As Object
            ' The pad character is the first character of the third argument, a space where that
            ' is empty or left out; a width not above the text length returns the text unchanged,
            ' and LPad("7", 3, "0") gives "007".
            Return ArgText(e, 0).PadLeft(ArgInt(e, 1), If(ArgText(e, 2).Length > 0, ArgText(e, 2)(0), " "c))
        End Function
        Public Shared Function RTrim(ByVal e() As Object) As Object
            Return ArgText(e, 0).TrimEnd()
        End Function
        Public Shared Function RPad(ByVal e() As Object) As Object
            Return ArgText(e, 0).PadRight(ArgInt(e, 1), If(ArgText(e, 2).Length > 0, ArgText(e, 2)(0), " "c))
        End Function
        Public Shared Function Right(ByVal e() As Object) As Object
            Dim t As String = ArgText(e, 0)
                        ' Same clamp as Left: for "abcdef" and 2, n is 2 and Substring(4) yields
                        ' "ef"; a count above the length returns the whole text.
                        Dim n As Integer = System.Math.Max(0, System.Math.Min(ArgInt(e, 1), t.Length))
                        Return t.Substring(t.Length - n)
        End Function
        Public Shared Function Mid(ByVal e() As Object) As Object
            ' Strings.Mid is 1-based and returns what remains where the length runs past the end;
            ' a start below 1 makes it throw ArgumentException.
            If e.Length > 2 Then Return Microsoft.VisualBasic.Strings.Mid(ArgText(e, 0), ArgInt(e, 1), ArgInt(e, 2))
                        Return Microsoft.VisualBasic.Strings.Mid(ArgText(e, 0), ArgInt(e, 1))
        End Function
        Public Shared Function Concat(ByVal e() As Object) As Object
            ' Unlike Concats, list arguments are not expanded, and each value is converted with
            ' the current culture rather than the invariant one; Nothing becomes empty text.
            Return String.Concat(e.Select(Function(o) Convert.ToString(o)))
        End Function
        Public Shared Function [Contains](ByVal e() As Object) As Boolean
            ' Contains compares ordinally, while StartsWith and EndsWith with a single string
            ' argument compare by the current culture.
            Return ArgText(e, 0).Contains(ArgText(e, 1))
        End Function
        Public Shared Function StartsWith(ByVal e() As Object) As Boolean
            Return ArgText(e, 0).StartsWith(ArgText(e, 1))
        End Function
        Public Shared Function EndsWith(ByVal e() As Object) As Boolean
            Return ArgText(e, 0).EndsWith(ArgText(e, 1))
        End Function
        Public Shared Function Insert(ByVal e() As Object) As String
            ' The position is 0-based; one past the end appends, and a position outside 0 to the
            ' length throws ArgumentOutOfRangeException.
            Return ArgText(e, 0).Insert(ArgInt(e, 1), ArgText(e, 2))
        End Function
        Public Shared Function Concats(ByVal e() As Object) As Object
            ' Lists among the arguments are expanded one level by Items before concatenating, so
            ' Concats({"a","b"}, "c") gives "abc".
            Return String.Concat(Items(e))
        End Function
        Public Shared Function Join(ByVal e() As Object) As Object
            ' Join(list, delimiter): the last argument is the delimiter where there are more than one.
                        If e.Length < 2 Then Return String.Join(" ", Items(e))
                        ' All arguments but the last go through Items, so Join({"a","b"}, "-")
                        ' gives "a-b"; with one argument its items are joined by a space, and with
                        ' none the result is empty.
                        Return String.Join(ArgText(e, e.Length - 1), Items(e.Take(e.Length - 1).ToArray()))
        End Function
        Public Shared Function Split(ByVal e() As Object) As Object
            ' Splits ordinally and keeps empty items, on "," where no delimiter is given, so
            ' Split("a,,b") gives three items, the middle one empty.
            Return ArgText(e, 0).Split(New String() {If(e.Length > 1, ArgText(e, 1), ",")}, StringSplitOptions.None)
        End Function
        Public Shared Function RegExReplace(ByVal e() As Object) As Object
            ' Pattern and replacement use .NET regular expression syntax, so "$1" in the
            ' replacement inserts the first group and a literal dollar sign must be written "$$".
            Return Text.RegularExpressions.Regex.Replace(ArgText(e, 0), ArgText(e, 1), ArgText(e, 2))
        End Function
        Public Shared Function RegExMatches(ByVal e() As Object) As Object
            ' Returns a String array of each match's text in order; RegExCount gives the number of
            ' matches without building that array.
            Return Text.RegularExpressions.Regex.Matches(ArgText(e, 0), ArgText(e, 1)).Cast(Of Text.RegularExpressions.Match)().Select(Function(m) m.Value).ToArray()
        End Function
        Public Shared Function RegExCount(ByVal e() As Object) As Object
            Return Text.RegularExpressions.Regex.Matches(ArgText(e, 0), ArgText(e, 1)).Count
        End Function
        Public Shared Function RegExIsMatch(ByVal e() As Object) As Object
            Return Text.RegularExpressions.Regex.IsMatch(ArgText(e, 0), ArgText(e, 1))
        End Function
        Public Shared Function RegExSplit(ByVal e() As Object) As Object
            Return Text.RegularExpressions.Regex.Split(ArgText(e, 0), ArgText(e, 1))
        End Function
        Public Shared Function Instr(ByVal e() As Object) As Object
            ' 1-based, 0 when not found; an optional third argument is the start position.
                        If e.Length > 2 Then Return Microsoft.VisualBasic.Strings.InStr(ArgInt(e, 2), ArgText(e, 0), ArgText(e, 1))
                        ' With no start argument the search begins at 1; searching for empty text
                        ' returns the start position.
                        Return Microsoft.VisualBasic.Strings.InStr(ArgText(e, 0), ArgText(e, 1))
        End Function
        Public Shared Function InStrRev(ByVal e() As Object) As Object
            ' Searches from the end and returns the 1-based position of the last occurrence, 0
            ' when not found.
            Return Microsoft.VisualBasic.Strings.InStrRev(ArgText(e, 0), ArgText(e, 1))
        End Function
        Public Shared Function IndexOf(ByVal e() As Object) As Object
            ' 0-based with -1 for not found, unlike Instr; IndexOf and LastIndexOf with a string
            ' argument compare by the current culture.
            Return ArgText(e, 0).IndexOf(ArgText(e, 1))
        End Function
        Public Shared Function LastIndexOf(ByVal e() As Object) As Object
            Return ArgText(e, 0).LastIndexOf(ArgText(e, 1))
        End Function
        Public Shared Function SubString(ByVal e() As Object) As Object
            ' The start is 0-based, unlike Mid; a start or length running past the end throws
            ' ArgumentOutOfRangeException rather than being clamped.
            If e.Length > 2 Then Return ArgText(e, 0).Substring(ArgInt(e, 1), ArgInt(e, 2))
                        Return ArgText(e, 0).Substring(ArgInt(e, 1))
        End Function
        Public Shared Function SubStringBefore(ByVal e() As Object) As Object
            Dim i As Integer = ArgText(e, 0).IndexOf(ArgText(e, 1))
                        ' For "key=value" and "=", i is 3 and the result is "key"; empty search
                        ' text matches at 0, giving "".
                        Return If(i < 0, String.Empty, ArgText(e, 0).Substring(0, i))
        End Function
        Public Shared Function SubStringAfter(ByVal e() As Object) As Object
            Dim i As Integer = ArgText(e, 0).IndexOf(ArgText(e, 1))
                        ' Skips the separator's length: for "key=value" and "=", Substring(4)
                        ' gives "value"; only the first occurrence counts, so "a=b=c" gives "b=c".
                        Return If(i < 0, String.Empty, ArgText(e, 0).Substring(i + ArgText(e, 1).Length))
        End Function
        Public Shared Function ReplaceNonPrintableCharacters(ByVal e() As Object) As Object
            ' \p{C} matches control, format, surrogate, private-use and unassigned characters,
            ' each replaced singly, so two tabs become two copies of the replacement; the
            ' replacement follows regular expression substitution rules.
            Return Text.RegularExpressions.Regex.Replace(ArgText(e, 0), "\p{C}", ArgText(e, 1))
        End Function
        Public Shared Function FormatFileSize(ByVal e() As Object) As Object
            ' Convert.ToInt64 rounds a fractional size to the nearest whole number, halves going
            ' to the even one.
            Return FormatFileSize(Convert.ToInt64(e(0)))
        End Function
        Public Shared Function FormatFileSize(ByVal e As Long) As String
            Dim units() As String = {"bytes", "KB", "MB", "GB", "TB"}
                        Dim size As Double = e
                        Dim unit As Integer = 0
                        ' Divides by 1024 until the value is under 1024 or the unit reaches TB:
                        ' 1536 becomes 1.5 in unit 1, giving "1.5 KB", while 1023 stays as "1023
                        ' bytes"; Abs lets negative sizes scale too.
                        While System.Math.Abs(size) >= 1024 AndAlso unit < units.Length - 1
                            size /= 1024
                            unit += 1
                        End While
                        ' Bytes print the exact whole number; larger units keep at most two
                        ' decimals in the current culture, and sizes of 1024 TB and above keep
                        ' counting in TB.
                        Return If(unit = 0, e & " " & units(0), size.ToString("0.##") & " " & units(unit))
        End Function
        Public Shared Function Chr(ByVal e() As Object) As Object
            ' ChrW takes the number as a UTF-16 code unit; values outside -32768 to 65535 make it
            ' throw ArgumentException.
            Return ChrW(ArgInt(e, 0))
        End Function
        Public Shared Function Asc(ByVal e() As Object) As Object
            ' AscW reads only the first character and throws ArgumentException for empty text,
            ' which is also what a missing argument becomes.
            Return AscW(ArgText(e, 0))
        End Function
        Public Shared Function Replicate(ByVal e() As Object) As String
            Return Replicate(ArgText(e, 0), ArgInt(e, 1))
        End Function
        Public Shared Function Replicate(ByVal e As String, ByVal x As Integer) As String
            ' A negative count is clamped to 0, so the result is then empty rather than an
            ' exception.
            Return String.Concat(Enumerable.Repeat(e, System.Math.Max(0, x)))
        End Function
        Public Shared Function StrDup(ByVal e() As Object) As Object
            ' StrDup(count, character), as Visual Basic's StrDup.
                        Return Microsoft.VisualBasic.Strings.StrDup(ArgInt(e, 0), ArgText(e, 1))
        End Function
        Public Shared Function WordCount(ByVal e() As Object) As Integer
            Return WordCount(ArgText(e, 0), ArgText(e, 1))
        End Function
        Public Shared Function WordCount(ByVal e As String, Optional ByVal x As String = "") As Integer
            ' x holds extra separator characters besides white space.
                        Return Words(e, x).Length
        End Function
        Public Shared Function GetWords(ByVal e() As Object) As String
            Return GetWords(ArgText(e, 0), ArgText(e, 1))
        End Function
        Public Shared Function GetWords(ByVal e As String, Optional ByVal x As String = "") As String
            ' The runs of letters in e, joined with x (a space where x is empty).
                        Return String.Join(If(x = "", " ", x), Text.RegularExpressions.Regex.Matches(If(e, ""), "\p{L}+").Cast(Of Text.RegularExpressions.Match)().Select(Function(m) m.Value))
        End Function
        Public Shared Function GetNumbers(ByVal e() As Object) As String
            Return GetNumbers(ArgText(e, 0), ArgText(e, 1))
        End Function
        Public Shared Function GetNumbers(ByVal e As String, Optional ByVal x As String = "") As String
            ' The numbers in e, joined with x (a space where x is empty).
                        Return String.Join(If(x = "", " ", x), Text.RegularExpressions.Regex.Matches(If(e, ""), "-?\d+(\.\d+)?").Cast(Of Text.RegularExpressions.Match)().Select(Function(m) m.Value))
        End Function
        Public Shared Function DecimalCount(ByVal e() As Object) As Integer
            Return DecimalCount(ArgText(e, 0))
        End Function
        Public Shared Function DecimalCount(ByVal e As String) As Integer
            ' The digits after the decimal point.
                        Dim i As Integer = If(e, "").IndexOf("."c)
                        If i < 0 Then Return 0
                        ' Counts only the digits directly after the first point: "3.1400" gives 4
                        ' and "1.2.3" gives 1; Nothing never reaches this line, as IndexOf on ""
                        ' returned -1.
                        Return e.Substring(i + 1).TakeWhile(Function(c) Char.IsDigit(c)).Count()
        End Function
        Public Shared Function Count(ByVal e() As Object) As Integer
            ' Counts after one level of list expansion, so Count({"a","b"}, "c") is 3.
            Return Items(e).Length
        End Function
        Public Shared Function CountIf(ByVal e() As Object) As Integer
            ' CountIf(items..., value): how many items equal the last argument.
                        If e.Length < 2 Then Return 0
                        Dim value As String = ArgText(e, e.Length - 1)
                        ' Comparison is on the invariant text form, so the number 1 and the text
                        ' "1" are equal; CountIf({"a","b","a"}, "a") gives 2.
                        Return Items(e.Take(e.Length - 1).ToArray()).Count(Function(t) t = value)
        End Function
        Public Shared Function ChrCount(ByVal e() As Object) As Integer
            If ArgText(e, 1).Length = 0 Then Return 0
                        ' Only the first character of the second argument is counted; empty or
                        ' missing search text gives 0.
                        Return ChrCount(ArgText(e, 0), ArgText(e, 1)(0))
        End Function
        Public Shared Function ChrCount(ByVal e As String, ByVal x As Char) As Integer
            Return If(e, "").Count(Function(c) c = x)
        End Function
        Public Shared Function UpperCount(ByVal e() As Object) As Integer
            Return UpperCount(ArgText(e, 0))
        End Function
        Public Shared Function UpperCount(ByVal e As String) As Integer
            ' These counters test one UTF-16 char at a time, so a character outside the Basic
            ' Multilingual Plane is seen as two surrogates, and Nothing counts as empty.
            Return If(e, "").Count(Function(c) Char.IsUpper(c))
        End Function
        Public Shared Function LowerCount(ByVal e() As Object) As Integer
            Return LowerCount(ArgText(e, 0))
        End Function
        Public Shared Function LowerCount(ByVal e As String) As Integer
            Return If(e, "").Count(Function(c) Char.IsLower(c))
        End Function
        Public Shared Function SymbolCount(ByVal e() As Object) As Integer
            Return SymbolCount(ArgText(e, 0))
        End Function
        Public Shared Function SymbolCount(ByVal e As String) As Integer
            Return If(e, "").Count(Function(c) Char.IsSymbol(c))
        End Function
        Public Shared Function NumberCount(ByVal e() As Object) As Integer
            Return NumberCount(ArgText(e, 0))
        End Function
        Public Shared Function NumberCount(ByVal e As String) As Integer
            ' Char.IsNumber also accepts letter numbers and other numbers such as "½", while
            ' DigitCount accepts decimal digits only.
            Return If(e, "").Count(Function(c) Char.IsNumber(c))
        End Function
        Public Shared Function IsChars(ByVal e() As Object) As Boolean
            Return IsChars(ArgText(e, 0))
        End Function
        Public Shared Function IsChars(ByVal e As String) As Boolean
            ' Empty or Nothing text gives False here, where All alone would be true on no
            ' characters.
            Return Not String.IsNullOrEmpty(e) AndAlso e.All(Function(c) Char.IsLetter(c))
        End Function
        Public Shared Function IsDigits(ByVal e() As Object) As Boolean
            Return IsDigits(ArgText(e, 0))
        End Function
        Public Shared Function IsDigits(ByVal e As String) As Boolean
            ' Char.IsDigit accepts decimal digits of every script, not only 0 to 9.
            Return Not String.IsNullOrEmpty(e) AndAlso e.All(Function(c) Char.IsDigit(c))
        End Function
        Public Shared Function DigitCount(ByVal e() As Object) As Integer
            Return DigitCount(ArgText(e, 0))
        End Function
        Public Shared Function DigitCount(ByVal e As String) As Integer
            Return If(e, "").Count(Function(c) Char.IsDigit(c))
        End Function
        Public Shared Function LetterCount(ByVal e() As Object) As Integer
            Return LetterCount(ArgText(e, 0))
        End Function
        Public Shared Function LetterCount(ByVal e As String) As Integer
            Return If(e, "").Count(Function(c) Char.IsLetter(c))
        End Function
        Public Shared Function PunctuationCount(ByVal e() As Object) As Integer
            Return PunctuationCount(ArgText(e, 0))
        End Function
        Public Shared Function PunctuationCount(ByVal e As String) As Integer
            Return If(e, "").Count(Function(c) Char.IsPunctuation(c))
        End Function
        Public Shared Function SeparatorCount(ByVal e() As Object) As Integer
            Return SeparatorCount(ArgText(e, 0))
        End Function
        Public Shared Function SeparatorCount(ByVal e As String) As Integer
            ' Char.IsSeparator covers space, line and paragraph separators, not tab or line feed,
            ' which are control characters.
            Return If(e, "").Count(Function(c) Char.IsSeparator(c))
        End Function
        Public Shared Function ListCount(ByVal e() As Object) As Integer
            ' ListCount(list, delimiter): the items of a delimited list (delimiter "," by default).
                        If ArgText(e, 0).Length = 0 Then Return 0
                        ' The empty check is needed because splitting "" still yields one empty
                        ' item; "a,,b" counts 3 since empty items are kept.
                        Return ArgText(e, 0).Split(New String() {If(e.Length > 1, ArgText(e, 1), ",")}, StringSplitOptions.None).Length
        End Function
        Public Shared Function ListItem(ByVal e() As Object) As String
            ' ListItem(list, position, delimiter): the item at a 1-based position, empty past the end.
                        Dim parts() As String = ArgText(e, 0).Split(New String() {If(e.Length > 2, ArgText(e, 2), ",")}, StringSplitOptions.None)
                        Dim i As Integer = ArgInt(e, 1)
                        ' For "a,b,c" and 2, parts(1) gives "b"; position 0 or 4 gives "" instead
                        ' of throwing.
                        Return If(i >= 1 AndAlso i <= parts.Length, parts(i - 1), String.Empty)
        End Function
        Public Shared Function Filter(ByVal e() As Object) As Object
            ' Filter(items, match, include): as Visual Basic's Filter, the items holding match (or not).
                        Dim include As Boolean = e.Length < 3 OrElse Convert.ToBoolean(e(2))
                        ' Only the first argument supplies items, wrapped so a list expands;
                        ' CompareMethod.Text matches case-insensitively, so {"Apple","kiwi"} with
                        ' "A" gives {"Apple"}, or {"kiwi"} when include is False.
                        Return Microsoft.VisualBasic.Strings.Filter(Items(New Object() {e(0)}), ArgText(e, 1), include, CompareMethod.Text)
        End Function

        ''' <summary>
        ''' Argument i as text ("" where it is left out) and as a whole number (0 where left out).
        ''' </summary>
        Private Shared Function ArgText(ByVal e() As Object, ByVal i As Integer) As String
            If e Is Nothing OrElse i >= e.Length OrElse e(i) Is Nothing Then Return String.Empty
            ' The invariant culture makes numbers convert the same everywhere, so 1.5 becomes
            ' "1.5" whatever the current culture.
            Return Convert.ToString(e(i), Globalization.CultureInfo.InvariantCulture)
        End Function
        Private Shared Function ArgInt(ByVal e() As Object, ByVal i As Integer) As Integer
            If e Is Nothing OrElse i >= e.Length OrElse e(i) Is Nothing Then Return 0
            ' Convert.ToInt32 rounds fractions to the nearest even number (2.5 gives 2, 3.5 gives
            ' 4), parses text invariantly, and throws FormatException for text that is not a whole
            ' number.
            Return Convert.ToInt32(e(i), Globalization.CultureInfo.InvariantCulture)
        End Function
        ''' <summary>
        ''' The arguments as text, an argument that is a list giving its items.
        ''' </summary>
        Private Shared Function Items(ByVal e() As Object) As String()
            ' String is excluded although it is IEnumerable, or "ab" would break into "a" and "b";
            ' only one level is expanded, and a Nothing element becomes "".
            Return e.SelectMany(Function(o) If(TypeOf o Is IEnumerable AndAlso Not TypeOf o Is String, DirectCast(o, IEnumerable).Cast(Of Object)(), New Object() {o})).Select(Function(o) Convert.ToString(o, Globalization.CultureInfo.InvariantCulture)).ToArray()
        End Function
        Private Shared Function Words(ByVal e As String, ByVal x As String) As String()
            ' CR, LF, tab and space always separate, with each character of x added to them; empty
            ' pieces from adjacent separators are dropped.
            Return If(e, "").Split((ControlChars.Cr & ControlChars.Lf & ControlChars.Tab & " " & x).ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
        End Function

    End Class

    <LicenseProvider(GetType(MIROVAN.ExprEvalEngine.Licensing.MIROVANLicenseProvider))> Public Class Trigonometric : Inherits Mathematic
        Shared Sub New()
            LicenseManager.Validate(GetType(Trigonometric))
        End Sub
        ''' <summary>
        ''' Each constructor forwards its arguments unchanged to the base constructor of the same
        ''' shape.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal _name As String)
            MyBase.New(_name)
        End Sub
        Public Sub New(ByVal _name As String, ByVal _indirect As [Delegate], Optional ByVal Bitwize As Integer = 0, Optional ByVal FlagIs As Integer = 0)
            MyBase.New(_name, _indirect, Bitwize, FlagIs)
        End Sub
        Public Sub New(ByVal _name As String, ByVal _help As String, ByVal _indirect As [Delegate], Optional ByVal Bitwize As Integer = 0, Optional ByVal FlagIs As Integer = 0)
            MyBase.New(_name, _help, _indirect, Bitwize, FlagIs)
        End Sub

        Public Shared Function Sin(ByVal e() As Object) As Object
            Return Sin(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Sin(ByVal e As Double) As Double
            Return System.Math.Sin(e)
        End Function
        Public Shared Function Cos(ByVal e() As Object) As Object
            Return Cos(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Cos(ByVal e As Double) As Double
            Return System.Math.Cos(e)
        End Function
        Public Shared Function Tan(ByVal e() As Object) As Object
            Return Tan(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Tan(ByVal e As Double) As Double
            Return System.Math.Tan(e)
        End Function
        Public Shared Function Ctan(ByVal e() As Object) As Object
            Return Ctan(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Ctan(ByVal e As Double) As Double
            ' Reciprocals divide in Double, so a zero denominator gives infinity rather than an
            ' exception: Ctan(0) is +Infinity.
            Return 1 / System.Math.Tan(e)
        End Function
        Public Shared Function Sec(ByVal e() As Object) As Object
            Return Sec(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Sec(ByVal e As Double) As Double
            ' Cos(π/2) is not exactly 0 in Double, so Sec near π/2 gives a very large finite value
            ' rather than infinity.
            Return 1 / System.Math.Cos(e)
        End Function
        Public Shared Function Cosec(ByVal e() As Object) As Object
            Return Cosec(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Cosec(ByVal e As Double) As Double
            Return 1 / System.Math.Sin(e)
        End Function
        Public Shared Function Asin(ByVal e() As Object) As Object
            Return Asin(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Asin(ByVal e As Double) As Double
            Return System.Math.Asin(e)
        End Function
        Public Shared Function Acos(ByVal e() As Object) As Object
            Return Acos(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Acos(ByVal e As Double) As Double
            Return System.Math.Acos(e)
        End Function
        Public Shared Function Atan(ByVal e() As Object) As Object
            Return Atan(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Atan(ByVal e As Double) As Double
            Return System.Math.Atan(e)
        End Function
        Public Shared Function Atan2(ByVal e() As Object) As Object
            ' e(0) is the y coordinate and e(1) the x, as in Math.Atan2: Atan2(1, 1) is π/4, and
            ' results lie from -π to π.
            Return System.Math.Atan2(Convert.ToDouble(e(0)), Convert.ToDouble(e(1)))
        End Function
        Public Shared Function Sa(ByVal e() As Object) As Object
            Return Sa(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Sa(ByVal e As Double) As Double
            ' Unnormalized form sin(x)/x, with 0 mapped to its limit 1 so it does not give 0/0,
            ' which is NaN.
            Return If(e = 0, 1, System.Math.Sin(e) / e)
        End Function
        Public Shared Function Sinc(ByVal e() As Object) As Object
            Return Sinc(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Sinc(ByVal e As Double) As Double
            ' Normalized form: the argument is scaled by π, so Sinc(0.5) is sin(π/2)/(π/2), about
            ' 0.6366, and nonzero integers give values near 0.
            Return If(e = 0, 1, System.Math.Sin(System.Math.PI * e) / (System.Math.PI * e))
        End Function
        Public Shared Function Sinh(ByVal e() As Object) As Object
            Return Sinh(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Sinh(ByVal e As Double) As Double
            Return System.Math.Sinh(e)
        End Function
        Public Shared Function Cosh(ByVal e() As Object) As Object
            Return Cosh(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Cosh(ByVal e As Double) As Double
            Return System.Math.Cosh(e)
        End Function
        Public Shared Function Tanh(ByVal e() As Object) As Object
            Return Tanh(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Tanh(ByVal e As Double) As Double
            Return System.Math.Tanh(e)
        End Function
        Public Shared Function Coth(ByVal e() As Object) As Object
            Return Coth(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Coth(ByVal e As Double) As Double
            ' Tanh(0) is 0, so Coth(0) is +Infinity; Sech cannot divide by zero since Cosh is at
            ' least 1.
            Return 1 / System.Math.Tanh(e)
        End Function
        Public Shared Function Sech(ByVal e() As Object) As Object
            Return Sech(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Sech(ByVal e As Double) As Double
            Return 1 / System.Math.Cosh(e)
        End Function
        Public Shared Function Csch(ByVal e() As Object) As Object
            Return Csch(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Csch(ByVal e As Double) As Double
            Return 1 / System.Math.Sinh(e)
        End Function
        Public Shared Function Deg(ByVal e() As Object) As Object
            Return Deg(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Deg(ByVal e As Double) As Double
            ' Deg(π) is 180 and Rad(180) is π; the two undo each other up to rounding.
            Return e * 180 / System.Math.PI
        End Function
        Public Shared Function Rad(ByVal e() As Object) As Object
            Return Rad(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Rad(ByVal e As Double) As Double
            Return e * System.Math.PI / 180
        End Function
        Public Shared Function Arsinh(ByVal e() As Object) As Object
            Return Arsinh(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Arsinh(ByVal e As Double) As Double
            ' Logarithmic form of the inverse: Arsinh(0) is Log(1), which is 0.
            Return System.Math.Log(e + System.Math.Sqrt(e * e + 1))
        End Function
        Public Shared Function Arcosh(ByVal e() As Object) As Object
            Return Arcosh(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Arcosh(ByVal e As Double) As Double
            ' Defined for e ≥ 1; below 1 the square root or Log produces NaN, and Arcosh(1) is 0.
            Return System.Math.Log(e + System.Math.Sqrt(e * e - 1))
        End Function
        Public Shared Function Artanh(ByVal e() As Object) As Object
            Return Artanh(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Artanh(ByVal e As Double) As Double
            ' Defined for -1 < e < 1: Artanh(0.5) is 0.5·ln 3, about 0.5493, and e of 1 gives
            ' +Infinity.
            Return 0.5 * System.Math.Log((1 + e) / (1 - e))
        End Function
        Public Shared Function Arcoth(ByVal e() As Object) As Object
            Return Arcoth(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Arcoth(ByVal e As Double) As Double
            ' Defined for |e| > 1; inside that range the Log argument is zero or negative, giving
            ' infinity or NaN.
            Return 0.5 * System.Math.Log((e + 1) / (e - 1))
        End Function
        Public Shared Function Arsech(ByVal e() As Object) As Object
            Return Arsech(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Arsech(ByVal e As Double) As Double
            ' Defined for 0 < e ≤ 1; Arsech(1) is Log(1), which is 0, and e of 0 divides by zero
            ' to +Infinity.
            Return System.Math.Log((1 + System.Math.Sqrt(1 - e * e)) / e)
        End Function
        Public Shared Function Arcsch(ByVal e() As Object) As Object
            Return Arcsch(Convert.ToDouble(e(0)))
        End Function
        Public Shared Function Arcsch(ByVal e As Double) As Double
            ' e of 0 makes 1/e infinite, so the result is +Infinity.
            Return System.Math.Log(1 / e + System.Math.Sqrt(1 / (e * e) + 1))
        End Function
    End Class

    ''' <summary>
    ''' XML functions that parse their text arguments afresh on each call; malformed XML raises the
    ''' parser's XmlException, and a missing argument throws IndexOutOfRangeException since e(0) and
    ''' e(1) are read directly.
    ''' </summary>
    <LicenseProvider(GetType(MIROVAN.ExprEvalEngine.Licensing.MIROVANLicenseProvider))> Public Class XML : Inherits FunctionDelegate
        Shared Sub New()
            LicenseManager.Validate(GetType(XML))
        End Sub
        ''' <summary>
        ''' Each constructor forwards its arguments unchanged to the base constructor of the same
        ''' shape.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal _name As String)
            MyBase.New(_name)
        End Sub

        Public Shared Function XPath(ByVal e() As Object) As Object
            Return XPath(Convert.ToString(e(0)), Convert.ToString(e(1)))
        End Function
        Public Shared Function XPath(ByVal e As String, ByVal x As String) As String
            ' The value of the expression x over the document e; a node set gives its nodes' values, one a line.
                        Dim nav As XPath.XPathNavigator = New XPath.XPathDocument(New IO.StringReader(e)).CreateNavigator()
                        ' Evaluate returns a Double, Boolean, String or node iterator depending on
                        ' the expression: count(//a) gives a Double, formatted invariantly as "3",
                        ' and a comparison gives "True" or "False".
                        Dim result As Object = nav.Evaluate(x)
                        ' Each node's Value is its concatenated descendant text; for
                        ' <r><a>1</a><a>2</a></r> and //a the result is "1" and "2" on separate
                        ' lines, and an empty node set gives "".
                        If TypeOf result Is XPath.XPathNodeIterator Then Return String.Join(vbLf, DirectCast(result, XPath.XPathNodeIterator).Cast(Of XPath.XPathNavigator)().Select(Function(n) n.Value))
                        Return Convert.ToString(result, Globalization.CultureInfo.InvariantCulture)
        End Function
        Public Sub New(ByVal _name As String, ByVal _indirect As [Delegate], Optional ByVal Bitwize As Integer = 0, Optional ByVal FlagIs As Integer = 0)
            MyBase.New(_name, _indirect, Bitwize, FlagIs)
        End Sub
        Public Sub New(ByVal _name As String, ByVal _help As String, ByVal _indirect As [Delegate], Optional ByVal Bitwize As Integer = 0, Optional ByVal FlagIs As Integer = 0)
            MyBase.New(_name, _help, _indirect, Bitwize, FlagIs)
        End Sub

        Public Shared Function XSLT(ByVal e() As Object) As Object
            ' XSLT(xml, stylesheet): the transform's output as text.
                        Dim transform As New Xsl.XslCompiledTransform()
                        ' The stylesheet, the second argument, is compiled first, so a faulty
                        ' stylesheet fails before the input document is read.
                        transform.Load(XmlReader.Create(New IO.StringReader(Convert.ToString(e(1)))))
                        Dim output As New IO.StringWriter()
                        ' Nothing passes no stylesheet parameters; the output collects in the
                        ' StringWriter.
                        transform.Transform(XmlReader.Create(New IO.StringReader(Convert.ToString(e(0)))), Nothing, output)
                        Return output.ToString()
        End Function
        Public Shared Function XMLToJSon(ByVal e() As Object) As Object
            Dim doc As New XmlDocument()
                        doc.LoadXml(Convert.ToString(e(0)))
                        ' Json.NET names the outer property after the root, prefixes attributes
                        ' with "@" and turns repeated child names into arrays:
                        ' <r><a>1</a><a>2</a></r> gives {"r":{"a":["1","2"]}}.
                        Return Newtonsoft.Json.JsonConvert.SerializeXmlNode(doc.DocumentElement)
        End Function
        Public Shared Function XmlIndent(ByVal e() As Object) As Object
            Dim doc As New XmlDocument()
                        doc.LoadXml(Convert.ToString(e(0)))
                        Dim output As New IO.StringWriter()
                        ' Indentation is added and the XML declaration left out; the Using block
                        ' disposes the writer, flushing it into output before that is read.
                        Using writer As XmlWriter = XmlWriter.Create(output, New XmlWriterSettings() With {.Indent = True, .OmitXmlDeclaration = True})
                            doc.Save(writer)
                        End Using
                        Return output.ToString()
        End Function
        Public Shared Function XMLToCSV(ByVal e() As Object) As Object
            ' Each child of the root is a row, the names of its children the columns (first seen first).
                        Dim doc As New XmlDocument()
                        doc.LoadXml(Convert.ToString(e(0)))
                        ' Only element children of the root count; its text, comments and
                        ' attributes are skipped.
                        Dim rows As List(Of XmlElement) = doc.DocumentElement.ChildNodes.OfType(Of XmlElement)().ToList()
                        ' Distinct keeps first-seen order, so columns follow the order in which
                        ' names first appear across rows.
                        Dim columns As List(Of String) = rows.SelectMany(Function(r) r.ChildNodes.OfType(Of XmlElement)().Select(Function(c) c.Name)).Distinct().ToList()
                        ' Quotes a field only where it holds a comma, quote, CR or LF, doubling
                        ' inner quotes: x,y becomes "x,y" and say "hi" becomes "say ""hi""".
                        Dim quote As Func(Of String, String) = Function(t) If(t.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0, """" & t.Replace("""", """""") & """", t)
                        Dim sb As New Text.StringBuilder(String.Join(",", columns.Select(quote)) & vbCrLf)
                        For Each row As XmlElement In rows
                            ' row(c) finds the first child element named c, and a missing one
                            ' gives an empty field: for <t><r><a>1</a></r><r><b>2</b></r></t> the
                            ' lines are a,b then 1, then ,2.
                            sb.Append(String.Join(",", columns.Select(Function(c) quote(If(row(c) Is Nothing, "", row(c).InnerText)))) & vbCrLf)
                        Next
                        ' Every line, the last included, ends in CRLF; a root without element
                        ' children gives a header line that is just CRLF.
                        Return sb.ToString()
        End Function

    End Class

End Namespace
