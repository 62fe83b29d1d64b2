Option Strict On
Option Explicit On 

Imports MIROVAN
Imports System.ComponentModel

Namespace Global.Utilities
''' <summary>
''' Friend limits this class to this assembly. Members not marked Shared need an instance, and they
''' share the m-prefixed fields of that instance.
''' </summary>
Friend Class UtilityFunctions
    Private mFirstValue As Object
    Private mSecondValue As Object
    Private mThirdValue As Object
    ''' <summary>
    ''' A Short counter holds at most 32767.
    ''' </summary>
    Private mCount As Short

#Region " Public Methods "

    ''' <summary>
    ''' Many parameters here are ByRef, so a method may write back into the caller's variable.
    ''' Passing a literal, property or expression sends a temporary copy instead.
    ''' </summary>
    Public Function RoundDecimal(ByRef value As Decimal) As Decimal
        Return Nothing
    End Function

    Public Function GetText(Optional ByRef flag As Boolean = False) As String
        Return Nothing
    End Function

    Public Function GetShortValue(ByRef value As Short, Optional ByRef defaultValue As Short = 0) As Short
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

    Public Function FormatDoubleWithDecimals(ByRef value As Double, ByRef decimals As Short, Optional ByRef suffix As String = "") As String
        Return Nothing
    End Function

    Public Function NormalizeValue(ByVal value As Object) As Object
        Return Nothing
    End Function

    Public Function DenormalizeValue(ByVal value As Object) As Object
        Return Nothing
    End Function

    ''' <summary>
    ''' position is a Short, so values above 32767 cannot be passed.
    ''' </summary>
    Public Function GetCharCode(ByRef text As String, ByVal position As Short) As Integer
        Return 0
    End Function

    Public Function PadNumber(ByVal value As Integer, ByVal length As Short) As String
        Return Nothing
    End Function

    Public Function CheckValueA(ByVal value As Integer) As Boolean
        Return True
    End Function

    Public Function CheckValueB(ByVal value As Integer) As Boolean
        Return True
    End Function

    Public Function CheckValueC(ByVal value As Integer) As Boolean
        Return True
    End Function

    Public Function CountItems(ByRef value As Object) As Integer
        Return 0
    End Function

    Private Function ParseDouble(ByRef text As String, ByRef defaultValue As Double) As Double
        Return 0
    End Function

    Private Sub CleanText(ByRef text As String)
    End Sub

    Private Sub Initialize()
    End Sub

    Private Function GetFactor(ByRef index As Short) As Double
        Return 0
    End Function

    Public Function ParseDecimal(ByVal text As String, Optional ByRef precision As Integer = 0) As Decimal
        Return Nothing
    End Function

    ''' <summary>
    ''' These array routines take and return Short indexes, so they can address only positions 0 to
    ''' 32767.
    ''' </summary>
    Public Sub SortAscending(ByRef values As Short())
    End Sub

    Public Sub SortDescending(ByRef values As Short())
    End Sub

    Public Function Partition(ByRef values As Short(), ByVal low As Short, ByVal high As Short) As Short
        Return 0
    End Function

    Public Sub Shuffle(ByRef values As Short())
    End Sub

    Public Function IndexOfValue(ByRef values As Short(), ByVal value As Short) As Short
        Return 0
    End Function

    Public Function LastIndexOfValue(ByRef values As Short(), ByVal value As Short) As Short
        Return 0
    End Function

    ''' <summary>
    ''' returns bool
    ''' </summary>
    Public Shared Function HasValue(ByVal val As Object) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Given two numbers, calculate the maximum.
    ''' </summary>
    Public Shared Function MaxOf(ByVal a As Int32, ByVal b As Int32, _
                              Optional ByVal c As Int32 = Nothing) As Integer
        ' c defaults to Nothing, which is 0 for Int32, so inside the function an omitted c looks
        ' the same as an explicit 0.
        Return 0
    End Function

    ''' <summary>
    ''' Tests if two numbers are equal.
    ''' </summary>
    ''' <param name="a">The first of the two numbers to test.</param>
    ''' <param name="b">The second of the two numbers to test</param>
    ''' <param name="c">(Optional.) A margin of error as the difference between the a and b.</param>
    ''' <returns>Boolean</returns>
    Public Shared Function AreEqual(ByVal a As Int32, ByVal b As Int32, _
                              Optional ByVal c As Int32 = Nothing) As Boolean
        ' The margin c defaults to Nothing, which is 0, so omitting it is indistinguishable from
        ' passing a margin of 0.
        Return True
    End Function

    ''' <summary>
    ''' Averages two colors.
    ''' </summary>
    ''' <param name="a">The first color.</param>
    ''' <param name="b">The second color to average with.</param>
    ''' <returns>Color</returns>
    Public Shared Function AverageColor(ByVal a As Color, _
                              Optional ByVal b As Color = Nothing) As Color
        ' b defaults to Nothing, the default Color structure, which equals Color.Empty rather than
        ' any named color.
        Return Nothing
    End Function

    ''' <summary>
    ''' Converts an object into a decimal.
    ''' </summary>
    ''' <param name="a">The object that represents a decimal value to convert.</param>
    ''' <returns>Decimal</returns>
    Public Shared Function ToDecimal(ByVal a As Object) As Decimal
        Return Nothing
    End Function

    ''' <summary>
    ''' Converts a number to an integer from a decimal, object, and various other number formats.
    ''' </summary>
    ''' <param name="a">The object to convert to an integer.</param>
    ''' <returns>Integer</returns>
    Public Shared Function ToInteger(ByVal a As Object) As Integer
        Return Nothing
    End Function

    ''' <summary>
    ''' Rounds a double to an integer.
    ''' </summary>
    ''' <param name="a">The double value to round.</param>
    ''' <returns>Integer</returns>
    Public Shared Function RoundToInteger(ByVal a As Double) As Integer
        Return Nothing
    End Function

#End Region
End Class
End Namespace
