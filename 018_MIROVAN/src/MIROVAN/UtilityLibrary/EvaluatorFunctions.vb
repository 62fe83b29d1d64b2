Option Explicit On
Option Strict On

Imports System.Math
Namespace MIROVAN.UtilityLibrary
''' <summary>
''' Internally defined functions available on any class for use with MIROVAN expressions
''' </summary>
<System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Class EvaluatorFunctions

    ''' <summary>
    ''' ExpressionEvaluator resolves a name with InvokeMember, no arguments and an exact-case match.
    ''' From an expression, only the parameterless members here (Now, Today, Time, Rand) are
    ''' reachable once an instance is set as ExtraFunctions. The other members need direct calls.
    ''' </summary>
    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(EvaluatorFunctions))
    End Sub

    ''' <summary>Returns the Sine of the parameter</summary>
    ''' <param name="angleInRadians">The angle in radians.</param>
    ''' <returns>Double</returns>
    Public Function Sin(ByVal angleInRadians As Double) As Double
        Return Math.Sin(angleInRadians)
    End Function

    ''' <summary>Returns the current date and time.</summary>
    ''' <returns>The current date and time.</returns>
    Public Function Now() As DateTime
        Return System.DateTime.Now
    End Function
    ''' <summary>Returns the current date.</summary>
    ''' <returns>Date and time the current date.</returns>
    Public Function Today() As DateTime
        Return System.DateTime.Today
    End Function
    ''' <summary>Returns the current time</summary>
    ''' <returns>The current time.</returns>
    Public Function Time() As DateTime
        ' This holds today's date as well as the clock time, and the value matches Now.
        Return DateTime.Now
    End Function
    ''' <summary>Returns pseudorandom number between 0 and Integer.MaxValue</summary>
    ''' <returns>Pseudorandom number.</returns>
    Public Function Rand() As Integer
        ' One shared Random, seeded once, serves every call, so calls in quick succession do not
        ' repeat the same seed. The range is 0 up to, but not including, Integer.MaxValue.
        SyncLock randGen
            Return randGen.Next()
        End SyncLock
    End Function
    Private Shared ReadOnly randGen As New Random()
    ''' <summary>Returns a substring of a string expression beginning a given starting character position and continuing to the end of the string.</summary>
    ''' <param name="estr">The string from which the substring is taken.</param>
    ''' <param name="start">The starting character position of the substring.  (Start = 1 is the first character.)</param>
    ''' <returns>Returns a substring of strExpression or a NULL string if npstart exceeds the number of characters in strExpression.</returns>
    Public Function Mid(ByVal estr As String, ByVal start As Double) As String
        ' CInt rounds half to even before Mid sees the value: a start of 2.5 becomes 2 and 3.5
        ' becomes 4. Mid raises ArgumentException for a start of 0 or less and returns "" when
        ' start is past the end.
        Return Microsoft.VisualBasic.Strings.Mid(estr, CInt(start))
    End Function
    ''' <summary>Returns a substring of a string expression of a specified length beginning at a given starting position.</summary>
    ''' <param name="estr">The string from which the substring is taken.</param>
    ''' <param name="start">The starting character position of the substring.  (start= 1 is the first character.)</param>
    ''' <param name="length">The number of characters to return</param>
    ''' <returns>Returns a substring of strExpression of a specified length.  A zero-length string is returned if npstart exceeds the number of characters in strExpression.  The length of the substring decreases by one for each character that npstart plus npLen exceeds the number of characters in strExpression.</returns>
    Public Function Mid(ByVal estr As String, ByVal start As Double, ByVal length As Double) As String
        ' This uses the same rounding as above. A negative length raises ArgumentException, and a
        ' length running past the end is cut short, e.g. Mid("abc", 2, 10) gives "bc".
        Return Microsoft.VisualBasic.Strings.Mid(estr, CInt(start), CInt(length))
    End Function
    ''' <summary>Returns a character count for a string expression.</summary>
    ''' <param name="estr">The string to be measured.</param>
    ''' <returns>The number of characters in strExpression.</returns>
    Public Function Len(ByVal estr As String) As Double
        ' The result is a Double, the type the evaluator gives numeric literals. Len(Nothing) is
        ' 0.
        Return Microsoft.VisualBasic.Strings.Len(estr)
    End Function
    ''' <summary>Removes leading and trailing spaces from a string expression.</summary>
    ''' <param name="estr">The string expression to be trimmed.</param>
    ''' <returns>The string with leading and trailing spaces eliminated.</returns>
    Public Function Trim(ByVal estr As String) As String
        Return Microsoft.VisualBasic.Strings.Trim(estr)
    End Function
    ''' <summary>Immediate If function returning numeric type</summary>
    ''' <param name="expr">The conditional expression to be evaluated.</param>
    ''' <param name="truepart">The resulting value if expr evaluates to true</param>
    ''' <param name="falsepart">The resulting value if expr evaluates to false</param>
    ''' <returns>A numeric value based on the input condition.</returns>
    Public Function Ifn(ByVal expr As Boolean, ByVal truepart As Double, ByVal falsepart As Double) As Double
        Return CDbl(If(expr, truepart, falsepart))
    End Function
    ''' <summary>Immediate If function returning DateTime type</summary>
    ''' <param name="expr">The conditional expression to be evaluated.</param>
    ''' <param name="truepart">The resulting value if expr evaluates to true</param>
    ''' <param name="falsepart">The resulting value if expr evaluates to false</param>
    ''' <returns>A datetime value based on the input condition.</returns>
    Public Function Ifd(ByVal expr As Boolean, ByVal truepart As DateTime, ByVal falsepart As DateTime) As DateTime
        Return CDate(If(expr, truepart, falsepart))
    End Function
    ''' <summary>Immediate If function returning string type</summary>
    ''' <param name="expr">The conditional expression to be evaluated.</param>
    ''' <param name="truepart">The resulting value if expr evaluates to true</param>
    ''' <param name="falsepart">The resulting value if expr evaluates to false</param>
    ''' <returns>A string value based on the input condition.</returns>
    Public Function Ifs(ByVal expr As Boolean, ByVal truepart As String, ByVal falsepart As String) As String
        ' IIf returns Object, so CStr is needed under Option Strict On.
        Return CStr(IIf(expr, truepart, falsepart))
    End Function
    ''' <summary>Returns an expression formatted according to the instructions contained in a format expression.</summary>
    ''' <param name="e">Any valid expression.</param>
    ''' <param name="style">A valid named or user-defined format expression.</param>
    ''' <returns>A string value based on the formatting parameters.</returns>
    Public Function Format(ByVal e As Object, ByVal style As String) As String
        ' Named styles such as "Percent" and patterns such as "0.00" both work. Format(3.14159,
        ' "0.00") gives "3.14" with the current culture's decimal separator.
        Return Microsoft.VisualBasic.Strings.Format(e, style)
    End Function
    ''' <summary>Returns a string that has been converted to uppercase</summary>
    ''' <param name="estr">String expression to be converted to uppercase. If estr contains Nothing, a runtime error occurs.</param>
    ''' <returns>A string value in uppercase.</returns>
    Public Function UCase(ByVal estr As String) As String
        ' ToUpper uses the current culture, so results can differ by locale, for example the
        ' dotted and dotless i in Turkish.
        Return estr.ToUpper()
    End Function
    ''' <summary>Returns a string that has been converted to lowercase</summary>
    ''' <param name="estr">Any valid string expression. If estr contains Nothing, a runtime error occurs.</param>
    ''' <returns>A string converted to lowercase.</returns>
    Public Function LCase(ByVal estr As String) As String
        Return estr.ToLower()
    End Function
    ''' <summary>Returns a string that has been converted to upper and lower case</summary>
    ''' <param name="estr">Any valid string expression to be converted.</param>
    ''' <returns>Converts a given string to uppercase and lowercase.</returns>
    Public Function WCase(ByVal estr As String) As String
        ' Each word gets a capital first letter and the rest is lowercased: "hELLO wORLD" becomes
        ' "Hello World".
        Return Microsoft.VisualBasic.StrConv(estr, VbStrConv.ProperCase)

    End Function
    ''' <summary>Returns a DateTime type based on the specified date, month, and year.</summary>
    ''' <param name="year">Required. Integer to represent the year.</param>
    ''' <param name="month">Required. Integer to represent the month.</param>
    ''' <param name="day">Required. Integer to represent the day.</param>
    ''' <returns>Returns the current date set to the passed in value, time set to "00:00.00.0000"</returns>
    Public Function [Date](ByVal year As Double, ByVal month As Double, ByVal day As Double) As DateTime
        ' DateSerial rolls out-of-range parts over instead of failing. Month 13 becomes January of
        ' the next year, and day 0 becomes the last day of the previous month.
        Return DateSerial(CInt(year), CInt(month), CInt(day))
    End Function

    ''' <summary>Returns the integer portion of a number</summary>
    ''' <param name="e">Required. Double or any valid floating point expression</param>
    ''' <returns>Integer portion of a number.</returns>
    ''' <remarks>
    ''' Int does not round off numbers but converts them to integers. Int(-8.4) returns -9.  Int(8.4) returns 8
    ''' </remarks>
    Public Function Int(ByVal e As Double) As Double
        Return Microsoft.VisualBasic.Conversion.Int(e)
    End Function
    Public Function Round(ByVal e As Double) As Double
        ' Math.Round(Double) rounds half to even: 2.5 gives 2, 3.5 gives 4 and -2.5 gives -2.
        Return Math.Round(e)
    End Function


End Class
End Namespace
