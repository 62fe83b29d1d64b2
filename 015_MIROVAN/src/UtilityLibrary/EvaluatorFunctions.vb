Imports VB = Microsoft.VisualBasic

Namespace UtilityLibrary
''' <summary>
''' These functions can be used as part of an Evaluator Script Object.
''' If done so, you basicaly redefine this class and add to it as many
''' functions as you would like to be accessible within the XRef Scripting Object
''' </summary>
''' <remarks></remarks>
Public Class EvaluatorFunctions

    ''' <summary>
    ''' Gets the Sine of the Given Angle
    ''' </summary>
    ''' <param name="angle">A Radian Angle Value</param>
    ''' <returns>Double</returns>
    ''' <remarks></remarks>
    Public Function Sin(ByVal angle As Double) As Double
        ' Takes radians; 90 degrees is passed as Math.PI / 2.
        Return System.Math.Sin(angle)
    End Function

    ''' <summary>
    ''' Gets the Current System DateTime
    ''' </summary>
    ''' <returns>DateTime</returns>
    ''' <remarks></remarks>
    Public Function Now() As System.DateTime
        Return System.DateTime.Now
    End Function

    ''' <summary>
    ''' Gets the Current Date and Time at Midnight
    ''' </summary>
    ''' <returns>DateTime</returns>
    ''' <remarks></remarks>
    Public Function Today() As System.DateTime
        Return System.DateTime.Today
    End Function

    ''' <summary>
    ''' Gets the Current System Time
    ''' </summary>
    ''' <returns>DateTime</returns>
    ''' <remarks></remarks>
    Public Function Time() As System.DateTime
        ' Returns the full date and time, identical to Now; a script needing only the clock part
        ' has to format it.
        Return System.DateTime.Now
    End Function

    ''' <summary>
    ''' Gets a Random Integer
    ''' </summary>
    ''' <returns>Integer</returns>
    ''' <remarks></remarks>
    Public Function Rand() As Integer
        ' One shared Random, seeded once, serves every call, so calls in quick succession do not
        ' repeat the same seed. The result is never negative and is below Int32.MaxValue.
        SyncLock randGen
            Return randGen.Next
        End SyncLock
    End Function
    Private Shared ReadOnly randGen As New Random

    ''' <summary>
    ''' Gets the String Value From the Given Starting Position
    ''' </summary>
    ''' <param name="str">The String</param>
    ''' <param name="start">The Starting Position</param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function Mid(ByVal str As String, ByVal start As Double) As String
        ' VB.Mid is 1-based and start is converted to Integer with round-half-to-even:
        ' Mid("Hello", 2) gives "ello", and a start of 2.5 acts as 2. A start below 1 throws; a
        ' start past the end gives "".
        Return VB.Mid(str, start)
    End Function

    ''' <summary>
    ''' Gets the String Value From the Given Starting Position
    ''' </summary>
    ''' <param name="str">The String</param>
    ''' <param name="start">The Starting Position</param>
    ''' <param name="length">The Length to Return</param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function Mid(ByVal str As String, ByVal start As Double, ByVal length As Double) As String
        ' A length running past the end is cut short: Mid("Hello", 4, 10) gives "lo".
        Return VB.Mid(str, start, length)
    End Function

    ''' <summary>
    ''' Gets the Length of the Given String
    ''' </summary>
    ''' <param name="str">The String to Check</param>
    ''' <returns>Double</returns>
    ''' <remarks></remarks>
    Public Function Len(ByVal str As String) As Double
        ' VB.Len returns 0 for Nothing; the result is widened to Double to match the other numeric
        ' helpers here.
        Return VB.Len(str)
    End Function

    ''' <summary>
    ''' Trims the Leading and Trailing Spaces from the Given String
    ''' </summary>
    ''' <param name="str">The String to be Trimmed</param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function Trim(ByVal str As String) As String
        Return VB.Trim(str)
    End Function

    ''' <summary>
    ''' Implementation of the C# Ternary Conditional Operator
    ''' in a Double Numeric Value (i.e. VB Func)
    ''' </summary>
    ''' <param name="bool">The Boolean Condition</param>
    ''' <param name="TrueNum">The Num Value if True</param>
    ''' <param name="FalseNum">The Num Value if False</param>
    ''' <returns>Double</returns>
    ''' <remarks>Also Converts String to Num using VBs Conversions Library</remarks>
    Public Function Ifn(ByVal bool As Boolean, ByVal TrueNum As Double, ByVal FalseNum As Double) As Double
        ' The caller evaluates both values before this runs, so unlike a real conditional
        ' expression neither branch is skipped.
        Return If(bool = True, TrueNum, FalseNum)
    End Function

    ''' <summary>
    ''' Implementation of the C# Ternary Conditional Operator
    ''' </summary>
    ''' <param name="bool">The Boolean Condition</param>
    ''' <param name="TrueDate">The Value if True</param>
    ''' <param name="FalseDate">The Value if False</param>
    ''' <returns>DateTime</returns>
    ''' <remarks>Also Converts String to DateTime using VBs Internal Conversions Library</remarks>
    Public Function Ifd(ByVal bool As Boolean, ByVal TrueDate As DateTime, ByVal FalseDate As Date) As Date
        Return If(bool = True, TrueDate, FalseDate)
    End Function

    ''' <summary>
    ''' Implementation of the C# Ternary Conditional Operator
    ''' </summary>
    ''' <param name="bool">The Boolean Condition</param>
    ''' <param name="TrueString">The Value if True</param>
    ''' <param name="FalseString">The Value if False</param>
    ''' <returns>String</returns>
    ''' <remarks>Also Converts Value to String using VBs Internal Conversions Library</remarks>
    Public Function Ifs(ByVal bool As Boolean, ByVal TrueString As String, ByVal FalseString As String) As String
        Return If(bool = True, TrueString, FalseString)
    End Function

    ''' <summary>
    ''' Formats the Given Object as the Given Format
    ''' </summary>
    ''' <param name="obj">The Object to Format</param>
    ''' <param name="frm">The Format</param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function Format(ByVal obj As Object, ByVal frm As String) As String
        ' VB.Format uses the current culture: Format(3.14159, "0.00") gives "3.14" or "3,14"
        ' depending on the decimal separator.
        Return VB.Format(obj, frm)
    End Function

    ''' <summary>
    ''' Converts the String to Uppercase
    ''' </summary>
    ''' <param name="str">The string to be Converted</param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function UCase(ByVal str As String) As String
        Return VB.UCase(str)
    End Function

    ''' <summary>
    ''' Converts the String to lowercase 
    ''' </summary>
    ''' <param name="str">The String to be Converted</param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function LCase(ByVal str As String) As String
        Return VB.LCase(str)
    End Function

    ''' <summary>
    ''' Converts the String to Propercase (WCase)
    ''' </summary>
    ''' <param name="str">The String to be Converted</param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function WCase(ByVal str As String) As String
        ' Invariant title casing keeps words that are already all uppercase: "hello WORLD" becomes
        ' "Hello WORLD".
        Dim tf As System.Globalization.TextInfo = System.Globalization.CultureInfo.InvariantCulture.TextInfo
        Return tf.ToTitleCase(str)
    End Function

    ''' <summary>
    ''' Returns a Date Value for the Year, Month, Day Given
    ''' </summary>
    ''' <param name="yr">The Year</param>
    ''' <param name="mn">The Month (Base 1 Where 1 = January)</param>
    ''' <param name="dy">The Day of the Month</param>
    ''' <returns>DateTime</returns>
    ''' <remarks></remarks>
    Public Function [Date](ByVal yr As Double, ByVal mn As Double, ByVal dy As Double) As Date
        ' CInt rounds half to even, so 2.5 becomes 2; a month or day out of range for the calendar
        ' throws ArgumentOutOfRangeException.
        Return New Date(CInt(yr), CInt(mn), CInt(dy))
    End Function

    ''' <summary>
    ''' Strips the Decimal from the Double Value
    ''' </summary>
    ''' <param name="n">The Number to Cast as Integer</param>
    ''' <returns>Double</returns>
    ''' <remarks></remarks>
    Public Function [Int](ByVal n As Double) As Double
        ' VB.Int rounds toward negative infinity: Int(2.7) is 2 but Int(-2.7) is -3.
        Return VB.Int(n)
    End Function

    ''' <summary>
    ''' Rounds the Number to the Nearest Integer
    ''' </summary>
    ''' <param name="n">The Number to Round</param>
    ''' <returns>Double</returns>
    ''' <remarks></remarks>
    Public Function Round(ByVal n As Double) As Double
        ' Math.Round rounds half to even: 2.5 gives 2 and 3.5 gives 4.
        Return Math.Round(n)
    End Function

End Class
End Namespace
