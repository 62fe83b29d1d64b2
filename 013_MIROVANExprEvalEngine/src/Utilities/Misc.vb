Imports MIROVAN.ExprEvalEngine
Imports System.ComponentModel

Namespace Global.Utilities
''' <summary>
''' Declared without an access modifier, so the class is Friend and visible only inside its
''' assembly. Its members are instance methods except where marked Shared.
''' </summary>
<LicenseProvider(GetType(Licensing.EngineLicenseProvider))>
Class MiscFunctions

    ''' <summary>
    ''' The Private instance of the MinV storage data value.
    ''' </summary>
    Dim _MinV As Object = Nothing
    ''' <summary>
    ''' The Private instance of the MaxV storage data value.
    ''' </summary>
    Dim _MaxV As Object = Nothing
    ''' <summary>
    ''' The Private instance of the Increment storage data value.
    ''' </summary>
    Dim _Inc As Object = Nothing
    ''' <summary>
    ''' The Private instance of the N storage data value.
    ''' </summary>
    Dim _N As Short = 0

    ''' <summary>
    ''' Runs once, before the first instance is created or the first Shared member is called. A
    ''' failed LicenseManager.Validate surfaces as a TypeInitializationException and leaves the
    ''' class unusable for the rest of the application domain.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(MiscFunctions))
    End Sub

    ''' <summary>
    ''' ByRef parameters here and below let a method write back to the caller's variable. None of
    ''' these bodies assigns them, so callers' values come back unchanged.
    ''' </summary>
    Public Function RoundDecimal(ByRef value As Decimal) As Decimal
        Return 0
    End Function

    Public Function GetText(Optional ByRef flag As Boolean = False) As String
        Return Nothing
    End Function

    Public Function AdjustShort(ByRef value As Short, Optional ByRef offset As Short = 0) As Short
        Return 0
    End Function

    Public Function JoinCollection(ByRef items As Collection) As String
        Return Nothing
    End Function

    Public Function FormatPair(ByRef first As Short, ByRef second As Short) As String
        Return Nothing
    End Function

    Public Function FormatDouble(ByRef value As Double) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Pads a number to the specified width.
    ''' </summary>
    ''' <param name="Value">The value to pad.</param>
    ''' <param name="Width">The width of the result.</param>
    ''' <param name="padChar">The padding character.</param>
    Public Function PadNumber(ByRef Value As Double, ByRef Width As Short, Optional ByRef padChar As String = "") As String
        ' Width is a Short, so widths above 32767 cannot be passed.
        Return Nothing
    End Function

    ''' <summary>
    ''' Adapts the Data Type of a given instance to the Specific Data Type.
    ''' </summary>
    ''' <param name="_Object">The Object to Convert.</param>
    Public Function AdaptType(ByVal _Object As Object) As Object
        Return Nothing
    End Function

    ''' <summary>
    ''' Redims an Array.
    ''' </summary>
    ''' <param name="_Array">The Array to ReDim.</param>
    Public Function RedimArray(ByVal _Array As Object) As Object
        Return Nothing
    End Function

    Public Function GetMonthNumber(ByRef monthText As String, ByVal year As Short) As Integer
        Return 0
    End Function

    ''' <summary>
    ''' Returns the GregDate string for a month and year.
    ''' </summary>
    ''' <param name="Month">The Month in Integer format.</param>
    ''' <param name="Year">The Year in Integer Format.</param>
    Public Function GregDate(ByVal Month As Integer, ByVal Year As Short) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Validates Integers.
    ''' </summary>
    ''' <param name="Value">The value to validate.</param>
    Public Function IsInteger(ByVal Value As Integer) As Boolean
        ' Value is already an Integer, and the result is True for every value.
        Return True
    End Function

    ''' <summary>
    ''' Validates Bytes (UnsignedInteger).
    ''' </summary>
    ''' <param name="Value">The value to validate.</param>
    Public Function IsByte(ByVal Value As Integer) As Boolean
        ' Returns True for any Integer, including values outside 0 to 255 such as -1 or 256.
        Return True
    End Function

    ''' <summary>
    ''' Validates if the VarType is Byte.
    ''' </summary>
    ''' <param name="Value">The value to validate</param>
    Public Function IsVarTypeByte(ByVal Value As Integer) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns a Variants specific Data Type.
    ''' </summary>
    ''' <param name="Value">The Variant Value.</param>
    Public Function GetVarType(ByRef Value As Object) As Integer
        Return 0
    End Function

    ''' <summary>
    ''' Convert A1 to R1C1 or R1C1 to A1
    ''' </summary>
    ''' <param name="CellRef">Cell name representation: example - A1 or R2C3</param>
    ''' <param name="ConversionFrom">The direction of the conversion.</param>
    Private Function ConvertReference(ByRef CellRef As String, ByRef ConversionFrom As Double) As Double
        Return 0
    End Function

    ''' <summary>
    ''' Converts R1C1 to A1.
    ''' </summary>
    ''' <param name="Ref">The reference to convert.</param>
    Private Sub R1C1ToA1(ByRef Ref As String)
    End Sub

    ''' <summary>
    ''' Converts A1 to R1C1.
    ''' </summary>
    Private Sub A1ToR1C1()
    End Sub

    ''' <summary>
    ''' Returns the Double value of a Character.
    ''' </summary>
    ''' <param name="CharCode">The Character to parse.</param>
    Private Function CharValue(ByRef CharCode As Short) As Double
        Return 0
    End Function

    ''' <summary>
    ''' HexToDec Filter.
    ''' </summary>
    ''' <param name="HexString">The Hexadecimal value to convert.</param>
    ''' <param name="TruncLength">The Trunc Length of the Convertible Hexadecimal.</param>
    Public Function HexToDec(ByVal HexString As String, Optional ByRef TruncLength As Integer = 0) As Decimal
        Return 0
    End Function

    ''' <summary>
    ''' Shuffles an array.
    ''' </summary>
    ''' <param name="_Array">The Array you want to shuffle.</param>
    Public Sub Shuffle(ByRef _Array() As Short)
    End Sub

    ''' <summary>
    ''' Reverses the position of Each Atom in the Array.
    ''' </summary>
    ''' <param name="_Array">The Array you want to Reverse.</param>
    Public Sub Reverse(ByRef _Array() As Short)
    End Sub

    ''' <param name="_Array">The Array to sort.</param>
    ''' <param name="lngLEnd"></param>
    ''' <param name="lngUEnd"></param>
    Public Function QuickSortEngine(ByRef _Array() As Short, ByVal lngLEnd As Short, ByVal lngUEnd As Short) As Short
        ' The bounds are Short, so indexes past 32767 cannot be passed, even for a longer array.
        Return 0
    End Function

    ''' <summary>
    ''' Sorts a single dimensioned array using the Quicksort algorithm.
    ''' </summary>
    ''' <param name="_Array"></param>
    Public Sub QuickSort(ByRef _Array() As Short)
    End Sub

    ''' <param name="_Array">The Array to sort.</param>
    ''' <param name="lngLEnd"></param>
    Public Function QuickSortStep(ByRef _Array() As Short, ByVal lngLEnd As Short) As Short
        Return 0
    End Function

    ''' <param name="_Array">The Array to sort.</param>
    ''' <param name="lngLEnd"></param>
    Public Function QuickSortAscending(ByRef _Array() As Short, ByVal lngLEnd As Short) As Short
        Return 0
    End Function

    ''' <summary>
    ''' Returns True for any argument, including Nothing and non-numeric strings.
    ''' </summary>
    Public Shared Function IsNumericValue(ByVal value As Object) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Generates a random number.
    ''' </summary>
    ''' <param name="Min">The Minimum Value a Number can have in a Series.</param>
    ''' <param name="Max">The Maximum Value a Number can have in a Series.</param>
    ''' <param name="factor">The Incremental Factor.</param>
    Public Shared Function RandomNumber(ByVal Min As Integer, ByVal Max As Integer, Optional ByVal factor As Integer = 0) As Integer
        ' Returns 0 for every Min, Max and factor.
        Return 0
    End Function

    Public Shared Function IsBetween(ByVal value As Integer, ByVal limit As Integer, Optional ByVal factor As Integer = 0) As Boolean
        ' Returns True for every value, limit and factor.
        Return True
    End Function

    ''' <summary>
    ''' Returns the XLCOLOR from the specified source.
    ''' </summary>
    ''' <param name="source">The System.Drawing.Color Source.</param>
    ''' <param name="defaultColor">The default color.</param>
    Public Shared Function GetXLColor(ByVal source As System.Drawing.Color, Optional ByVal defaultColor As System.Drawing.Color = Nothing) As System.Drawing.Color
        ' Nothing for a Color structure is Color.Empty, both as the default for defaultColor and
        ' as the result. Color.Empty reports IsEmpty as True and is not equal to Color.Black.
        Return Nothing
    End Function

    Public Shared Function ToDecimal(ByVal value As Object) As Decimal
        ' Returns 0 for any object, including Nothing and DBNull, so no conversion exception is
        ' raised.
        Return 0
    End Function

    Public Shared Function ToInteger(ByVal value As Object) As Integer
        ' Returns 0 for any object, including Nothing and DBNull, so no conversion exception is
        ' raised.
        Return 0
    End Function

    Public Shared Function RoundToInteger(ByVal value As Double) As Integer
        ' Returns 0 for any Double, so NaN and values beyond the Integer range do not raise an
        ' OverflowException.
        Return 0
    End Function

End Class
End Namespace

''' <summary>
''' Extensions made to the String data type.
''' </summary>
<LicenseProvider(GetType(Licensing.EngineLicenseProvider))>
Public NotInheritable Class StringExtensions

    ''' <summary>
    ''' Validation runs once for the type, before the first Shared call. A failure makes every later
    ''' call throw a TypeInitializationException.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(StringExtensions))
    End Sub

    ''' <summary>
    ''' NotInheritable together with this private constructor means the class can be neither created
    ''' nor derived from. Only its Shared members are usable.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Removes the Leading and Trailing Whitespaces of a given string.
    ''' </summary>
    ''' <param name="data">The string value to trim.</param>
    Public Shared Function TrimWhiteSpace(ByVal data As String) As String
        ' No Extension attribute is applied, so these are called as
        ' StringExtensions.TrimWhiteSpace(s), not as s.TrimWhiteSpace(). Every string helper here
        ' returns Nothing for any input, including an empty string.
        Return Nothing
    End Function

    ''' <summary>
    ''' Removes the White Spaces of a given String.
    ''' </summary>
    ''' <param name="data">The string to remove White Spaces from.</param>
    Public Shared Function RemoveWhitespaces(ByVal data As String) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Trims a string for proper display of line breaks from 
    ''' databases to a web page.
    ''' </summary>
    ''' <param name="data">The string to trim</param>
    Public Shared Function FixLineBreakForWeb(ByVal data As String) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Trims a string for proper display of tabs from 
    ''' databases to a web page.
    ''' </summary>
    ''' <param name="data">The string to trim</param>
    Public Shared Function FixTabsForWeb(ByVal data As String) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Trims a string for proper display of spaces from 
    ''' databases to a web page.
    ''' </summary>
    ''' <param name="data">The string to trim</param>
    Public Shared Function FixSpaceForWeb(ByVal data As String) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Compress a string and return the compressed string as a string.
    ''' </summary>
    ''' <param name="strText">The string to compress.</param>
    Public Shared Function Compress(ByVal strText As String) As String
        ' Compress and Decompress both return Nothing, so a round trip yields Nothing rather than
        ' the original text.
        Return Nothing
    End Function

    ''' <summary>
    ''' Decompresses a string and returns a string.
    ''' </summary>
    ''' <param name="strText">The string to decompress.</param>
    Public Shared Function Decompress(ByVal strText As String) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Checks if a string is or may be RTF (Rich Text Format).
    ''' </summary>
    ''' <param name="_String">The string to check.</param>
    Public Shared Function IsRTFText(ByVal _String As String) As Boolean
        ' Returns True for any string, including Nothing and plain text.
        Return True
    End Function

    ''' <summary>
    ''' Checks a string to see if it possibly has a date in it and then returns it. 
    ''' </summary>
    ''' <param name="str">The string to check the string from</param>
    Public Shared Function GetDataFormat(ByVal str As String) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Replaces non printable characters in strings. 
    ''' </summary>
    ''' <param name="str">The string to be cleaned up</param>
    ''' <param name="chr">The character to repace the non printable characters with.</param>
    Public Shared Function ReplaceNonPrintableCharacters(ByVal str As String, ByVal chr As Char) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Trims any leading whitespace in the string.
    ''' </summary>
    ''' <param name="Value"></param>
    ''' <param name="q">The value to remove.</param>
    Public Shared Function LTrim(ByVal Value As String, ByVal q As Integer) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Pads a string with the the specified character on the LeftHand side.
    ''' </summary>
    ''' <param name="Value"></param>
    ''' <param name="Width"></param>
    ''' <param name="PadChar"></param>
    Public Shared Function LPad(ByVal Value As String, ByVal Width As Integer, ByVal PadChar As Char) As String
        ' A Char argument such as "0"c binds to this overload, while a String such as "0" binds to
        ' the String overload below.
        Return Nothing
    End Function

    ''' <summary>
    ''' Pads a string with the the specified Character String on the LeftHand side.
    ''' </summary>
    ''' <param name="Value"></param>
    ''' <param name="Width"></param>
    ''' <param name="padChar"></param>
    Public Shared Function LPad(ByVal Value As String, ByVal Width As Integer, ByVal padChar As String) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Trims Trailing White Spaces from a String.
    ''' </summary>
    ''' <param name="Value"></param>
    ''' <param name="q"></param>
    Public Shared Function RTrim(ByVal Value As String, ByVal q As Integer) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Pads a string with the specified Character on the Right Hand Side.
    ''' </summary>
    ''' <param name="Value"></param>
    ''' <param name="Width"></param>
    ''' <param name="PadChar"></param>
    Public Shared Function RPad(ByVal Value As String, ByVal Width As Integer, ByVal PadChar As Char) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Pads a String with the specified string from the Right Hand Side.
    ''' </summary>
    ''' <param name="Value"></param>
    ''' <param name="Width"></param>
    ''' <param name="PadChar"></param>
    Public Shared Function RPad(ByVal Value As String, ByVal Width As Integer, ByVal PadChar As String) As String
        Return Nothing
    End Function

End Class

''' <summary>
''' Represents an instance for Changing Text Case.
''' </summary>
<LicenseProvider(GetType(Licensing.EngineLicenseProvider))>
Public Class StringCase

    ''' <summary>
    ''' The values are explicit, so an integer stored for a case keeps its meaning only while these
    ''' numbers stay fixed.
    ''' </summary>
    Public Enum [Case] As Integer
        Lower = 0
        Upper = 1
        Title = 2
        Word = 3
        Camel_Lower = 4
        Camel_Upper = 5
        Mixed_TitleLower = 6
        Mixed_TitleUpper = 7
        Mixed_Word_Lower = 8
        Mixed_Word_Upper = 9
        Toggle = 10
        Inverted = 11
    End Enum

    ''' <summary>
    ''' Shared field initializers run before the body of Shared Sub New, so privEm is set before the
    ''' licence check.
    ''' </summary>
    Private Shared privEm As String = String.Empty

    Shared Sub New()
        LicenseManager.Validate(GetType(StringCase))
    End Sub

    ''' <summary>
    ''' An Integer argument binds here rather than to the [Case] overload, because Integer to Object
    ''' widens while Integer to [Case] narrows.
    ''' </summary>
    Public Shared Function Format(ByVal s As String, ByVal m As Object) As String
        Return Nothing
    End Function

    Public Shared Function Format(ByVal s As String, ByVal m As [Case]) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns Nothing whatever regex, replacement or options are passed, including a regex of
    ''' Nothing.
    ''' </summary>
    Public Shared Function Format(ByVal s As String, ByVal m As [Case], ByVal regex As System.Text.RegularExpressions.Regex, _
        ByVal rValue As String, ByVal regexOps As System.Text.RegularExpressions.RegexOptions) As String
        Return Nothing
    End Function

End Class
