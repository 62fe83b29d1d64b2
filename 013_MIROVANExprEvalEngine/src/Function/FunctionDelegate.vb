Imports System.ComponentModel
Imports System.Xml
Namespace [Function]

    ''' <summary>
    ''' Formula function library for text. Inside this file an unbracketed String is the keyword for
    ''' System.String, so every "As String" parameter is plain text. Only the bracketed [String]
    ''' names this class.
    ''' </summary>
    <LicenseProvider(GetType(MIROVAN.ExprEvalEngine.Licensing.MIROVANLicenseProvider))> Public Class [String] : Inherits FunctionDelegate
        ''' <summary>
        ''' Runs once per type, before the first shared call or instance. All the functions below
        ''' are Shared, so even calling one directly, with no instance, triggers the licence check.
        ''' </summary>
        Shared Sub New()
            ' LicenseManager.Validate throws LicenseException when the provider named in the
            ' attribute grants no licence. Thrown from a shared constructor, it reaches callers as
            ' TypeInitializationException. The type then stays unusable for the rest of the
            ' AppDomain, and a later retry does not re-run the check.
            LicenseManager.Validate(GetType([String]))
        End Sub
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal _name As String)
            MyBase.New(_name)
        End Sub
        ''' <summary>
        ''' Bitwize and FlagIs go to the base class unchanged. VB compiles optional defaults into
        ''' each call site, so changing the 0 here only affects callers once they are recompiled.
        ''' </summary>
        Public Sub New(ByVal _name As String, ByVal _indirect As [Delegate], Optional ByVal Bitwize As Integer = 0, Optional ByVal FlagIs As Integer = 0)
            MyBase.New(_name, _indirect, Bitwize, FlagIs)
        End Sub
        Public Sub New(ByVal _name As String, ByVal _help As String, ByVal _indirect As [Delegate], Optional ByVal Bitwize As Integer = 0, Optional ByVal FlagIs As Integer = 0)
            MyBase.New(_name, _help, _indirect, Bitwize, FlagIs)
        End Sub

        ''' <summary>
        ''' Every function takes a single Object array, so all of them share one call shape whatever
        ''' their argument count.
        ''' </summary>
        Public Shared Function Left(ByVal e() As Object) As Object
        End Function
        Public Shared Function Trim(ByVal e() As Object) As Object
        End Function
        Public Shared Function LTrim(ByVal e() As Object) As Object
        End Function
        Public Shared Function LPad(ByVal e() As Object) As Object
        End Function
        Public Shared Function RTrim(ByVal e() As Object) As Object
        End Function
        Public Shared Function RPad(ByVal e() As Object) As Object
        End Function
        Public Shared Function Right(ByVal e() As Object) As Object
        End Function
        Public Shared Function Mid(ByVal e() As Object) As Object
        End Function
        Public Shared Function Concat(ByVal e() As Object) As Object
        End Function
        ''' <summary>
        ''' Contains, StartsWith and EndsWith return Boolean rather than Object, unlike most of the
        ''' array-form functions.
        ''' </summary>
        Public Shared Function [Contains](ByVal e() As Object) As Boolean
        End Function
        Public Shared Function StartsWith(ByVal e() As Object) As Boolean
        End Function
        Public Shared Function EndsWith(ByVal e() As Object) As Boolean
        End Function
        Public Shared Function Insert(ByVal e() As Object) As String
        End Function
        Public Shared Function Concats(ByVal e() As Object) As Object
        End Function
        Public Shared Function Join(ByVal e() As Object) As Object
        End Function
        Public Shared Function Split(ByVal e() As Object) As Object
        End Function
        Public Shared Function RegExReplace(ByVal e() As Object) As Object
        End Function
        Public Shared Function RegExMatches(ByVal e() As Object) As Object
        End Function
        Public Shared Function RegExCount(ByVal e() As Object) As Object
        End Function
        Public Shared Function RegExIsMatch(ByVal e() As Object) As Object
        End Function
        Public Shared Function RegExSplit(ByVal e() As Object) As Object
        End Function
        Public Shared Function Instr(ByVal e() As Object) As Object
        End Function
        Public Shared Function InStrRev(ByVal e() As Object) As Object
        End Function
        Public Shared Function IndexOf(ByVal e() As Object) As Object
        End Function
        Public Shared Function LastIndexOf(ByVal e() As Object) As Object
        End Function
        Public Shared Function SubString(ByVal e() As Object) As Object
        End Function
        Public Shared Function SubStringBefore(ByVal e() As Object) As Object
        End Function
        Public Shared Function SubStringAfter(ByVal e() As Object) As Object
        End Function
        Public Shared Function ReplaceNonPrintableCharacters(ByVal e() As Object) As Object
        End Function
        Public Shared Function FormatFileSize(ByVal e() As Object) As Object
        End Function
        ''' <summary>
        ''' This overload takes the size as a Long, so it can be called directly without boxing it
        ''' into an Object array.
        ''' </summary>
        Public Shared Function FormatFileSize(ByVal e As Long) As String
        End Function
        Public Shared Function Chr(ByVal e() As Object) As Object
        End Function
        Public Shared Function Asc(ByVal e() As Object) As Object
        End Function
        Public Shared Function Replicate(ByVal e() As Object) As String
        End Function
        ''' <summary>
        ''' This typed overload takes the text and the repeat count as separate arguments.
        ''' </summary>
        Public Shared Function Replicate(ByVal e As String, ByVal x As Integer) As String
        End Function
        Public Shared Function StrDup(ByVal e() As Object) As Object
        End Function
        Public Shared Function WordCount(ByVal e() As Object) As Integer
        End Function
        ''' <summary>
        ''' The second argument is optional and defaults to an empty string, so one-argument calls
        ''' bind to this overload.
        ''' </summary>
        Public Shared Function WordCount(ByVal e As String, Optional ByVal x As String = "") As Integer
        End Function
        Public Shared Function GetWords(ByVal e() As Object) As String
        End Function
        Public Shared Function GetWords(ByVal e As String, Optional ByVal x As String = "") As String
        End Function
        Public Shared Function GetNumbers(ByVal e() As Object) As String
        End Function
        Public Shared Function GetNumbers(ByVal e As String, Optional ByVal x As String = "") As String
        End Function
        Public Shared Function DecimalCount(ByVal e() As Object) As Integer
        End Function
        Public Shared Function DecimalCount(ByVal e As String) As Integer
        End Function
        Public Shared Function Count(ByVal e() As Object) As Integer
        End Function
        Public Shared Function CountIf(ByVal e() As Object) As Integer
        End Function
        Public Shared Function ChrCount(ByVal e() As Object) As Integer
        End Function
        ''' <summary>
        ''' The character to count is a single Char, not a String.
        ''' </summary>
        Public Shared Function ChrCount(ByVal e As String, ByVal x As Char) As Integer
        End Function
        Public Shared Function UpperCount(ByVal e() As Object) As Integer
        End Function
        Public Shared Function UpperCount(ByVal e As String) As Integer
        End Function
        Public Shared Function LowerCount(ByVal e() As Object) As Integer
        End Function
        Public Shared Function LowerCount(ByVal e As String) As Integer
        End Function
        Public Shared Function SymbolCount(ByVal e() As Object) As Integer
        End Function
        Public Shared Function SymbolCount(ByVal e As String) As Integer
        End Function
        Public Shared Function NumberCount(ByVal e() As Object) As Integer
        End Function
        Public Shared Function NumberCount(ByVal e As String) As Integer
        End Function
        Public Shared Function IsChars(ByVal e() As Object) As Boolean
        End Function
        Public Shared Function IsChars(ByVal e As String) As Boolean
        End Function
        Public Shared Function IsDigits(ByVal e() As Object) As Boolean
        End Function
        Public Shared Function IsDigits(ByVal e As String) As Boolean
        End Function
        Public Shared Function DigitCount(ByVal e() As Object) As Integer
        End Function
        Public Shared Function DigitCount(ByVal e As String) As Integer
        End Function
        Public Shared Function LetterCount(ByVal e() As Object) As Integer
        End Function
        Public Shared Function LetterCount(ByVal e As String) As Integer
        End Function
        Public Shared Function PunctuationCount(ByVal e() As Object) As Integer
        End Function
        Public Shared Function PunctuationCount(ByVal e As String) As Integer
        End Function
        Public Shared Function SeparatorCount(ByVal e() As Object) As Integer
        End Function
        Public Shared Function SeparatorCount(ByVal e As String) As Integer
        End Function
        Public Shared Function ListCount(ByVal e() As Object) As Integer
        End Function
        Public Shared Function ListItem(ByVal e() As Object) As String
        End Function
        Public Shared Function Filter(ByVal e() As Object) As Object
        End Function

    End Class

    ''' <summary>
    ''' Trigonometric and hyperbolic functions. This class inherits Mathematic rather than
    ''' FunctionDelegate directly, and it validates its own licence separately in its shared
    ''' constructor.
    ''' </summary>
    <LicenseProvider(GetType(MIROVAN.ExprEvalEngine.Licensing.MIROVANLicenseProvider))> Public Class Trigonometric : Inherits Mathematic
        Shared Sub New()
            ' This validates only the Trigonometric type. Any licence check in Mathematic is tied
            ' to that type, not this one.
            LicenseManager.Validate(GetType(Trigonometric))
        End Sub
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

        ''' <summary>
        ''' Most functions come in pairs: an Object-array form and a Double form that can be called
        ''' directly from .NET code.
        ''' </summary>
        Public Shared Function Sin(ByVal e() As Object) As Object
        End Function
        Public Shared Function Sin(ByVal e As Double) As Double
        End Function
        Public Shared Function Cos(ByVal e() As Object) As Object
        End Function
        Public Shared Function Cos(ByVal e As Double) As Double
        End Function
        Public Shared Function Tan(ByVal e() As Object) As Object
        End Function
        Public Shared Function Tan(ByVal e As Double) As Double
        End Function
        Public Shared Function Ctan(ByVal e() As Object) As Object
        End Function
        Public Shared Function Ctan(ByVal e As Double) As Double
        End Function
        Public Shared Function Sec(ByVal e() As Object) As Object
        End Function
        Public Shared Function Sec(ByVal e As Double) As Double
        End Function
        Public Shared Function Cosec(ByVal e() As Object) As Object
        End Function
        Public Shared Function Cosec(ByVal e As Double) As Double
        End Function
        Public Shared Function Asin(ByVal e() As Object) As Object
        End Function
        Public Shared Function Asin(ByVal e As Double) As Double
        End Function
        Public Shared Function Acos(ByVal e() As Object) As Object
        End Function
        Public Shared Function Acos(ByVal e As Double) As Double
        End Function
        Public Shared Function Atan(ByVal e() As Object) As Object
        End Function
        Public Shared Function Atan(ByVal e As Double) As Double
        End Function
        ''' <summary>
        ''' Atan2 has only the array form, because it takes two arguments.
        ''' </summary>
        Public Shared Function Atan2(ByVal e() As Object) As Object
        End Function
        Public Shared Function Sa(ByVal e() As Object) As Object
        End Function
        Public Shared Function Sa(ByVal e As Double) As Double
        End Function
        Public Shared Function Sinc(ByVal e() As Object) As Object
        End Function
        Public Shared Function Sinc(ByVal e As Double) As Double
        End Function
        Public Shared Function Sinh(ByVal e() As Object) As Object
        End Function
        Public Shared Function Sinh(ByVal e As Double) As Double
        End Function
        Public Shared Function Cosh(ByVal e() As Object) As Object
        End Function
        Public Shared Function Cosh(ByVal e As Double) As Double
        End Function
        Public Shared Function Tanh(ByVal e() As Object) As Object
        End Function
        Public Shared Function Tanh(ByVal e As Double) As Double
        End Function
        Public Shared Function Coth(ByVal e() As Object) As Object
        End Function
        Public Shared Function Coth(ByVal e As Double) As Double
        End Function
        Public Shared Function Sech(ByVal e() As Object) As Object
        End Function
        Public Shared Function Sech(ByVal e As Double) As Double
        End Function
        Public Shared Function Csch(ByVal e() As Object) As Object
        End Function
        Public Shared Function Csch(ByVal e As Double) As Double
        End Function
        Public Shared Function Deg(ByVal e() As Object) As Object
        End Function
        Public Shared Function Deg(ByVal e As Double) As Double
        End Function
        Public Shared Function Rad(ByVal e() As Object) As Object
        End Function
        Public Shared Function Rad(ByVal e As Double) As Double
        End Function
        Public Shared Function Arsinh(ByVal e() As Object) As Object
        End Function
        Public Shared Function Arsinh(ByVal e As Double) As Double
        End Function
        Public Shared Function Arcosh(ByVal e() As Object) As Object
        End Function
        Public Shared Function Arcosh(ByVal e As Double) As Double
        End Function
        Public Shared Function Artanh(ByVal e() As Object) As Object
        End Function
        Public Shared Function Artanh(ByVal e As Double) As Double
        End Function
        Public Shared Function Arcoth(ByVal e() As Object) As Object
        End Function
        Public Shared Function Arcoth(ByVal e As Double) As Double
        End Function
        Public Shared Function Arsech(ByVal e() As Object) As Object
        End Function
        Public Shared Function Arsech(ByVal e As Double) As Double
        End Function
        Public Shared Function Arcsch(ByVal e() As Object) As Object
        End Function
        Public Shared Function Arcsch(ByVal e As Double) As Double
        End Function
    End Class

    ''' <summary>
    ''' XML helpers: XPath, XSLT, and conversion to JSON, CSV or indented text. The licence is
    ''' checked per type, so using this class needs its own grant even after String or Trigonometric
    ''' has loaded.
    ''' </summary>
    <LicenseProvider(GetType(MIROVAN.ExprEvalEngine.Licensing.MIROVANLicenseProvider))> Public Class XML : Inherits FunctionDelegate
        Shared Sub New()
            ' The same one-time rule applies here. A failed check leaves XML unusable for the life
            ' of the AppDomain.
            LicenseManager.Validate(GetType(XML))
        End Sub
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal _name As String)
            MyBase.New(_name)
        End Sub

        Public Shared Function XPath(ByVal e() As Object) As Object
        End Function
        ''' <summary>
        ''' Typed overload of XPath that takes two strings and returns a string.
        ''' </summary>
        Public Shared Function XPath(ByVal e As String, ByVal x As String) As String

        End Function
        ''' <summary>
        ''' The constructor order in this class has no effect. Overloads are resolved by signature,
        ''' not by their position in the file.
        ''' </summary>
        Public Sub New(ByVal _name As String, ByVal _indirect As [Delegate], Optional ByVal Bitwize As Integer = 0, Optional ByVal FlagIs As Integer = 0)
            MyBase.New(_name, _indirect, Bitwize, FlagIs)
        End Sub
        Public Sub New(ByVal _name As String, ByVal _help As String, ByVal _indirect As [Delegate], Optional ByVal Bitwize As Integer = 0, Optional ByVal FlagIs As Integer = 0)
            MyBase.New(_name, _help, _indirect, Bitwize, FlagIs)
        End Sub

        Public Shared Function XSLT(ByVal e() As Object) As Object
        End Function
        Public Shared Function XMLToJSon(ByVal e() As Object) As Object
        End Function
        Public Shared Function XmlIndent(ByVal e() As Object) As Object
        End Function
        Public Shared Function XMLToCSV(ByVal e() As Object) As Object
        End Function

    End Class

End Namespace
