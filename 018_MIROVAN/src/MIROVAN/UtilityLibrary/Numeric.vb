Imports System.Drawing

Namespace MIROVAN.UtilityLibrary
    ''' <summary>
    ''' Safely round any Decimal Number to the nearest Penny or 2 Decimal places
    ''' </summary>
    ''' <remarks>Given 0.000 to 0.004 then answer is 0.00, Given 0.005 to 0.009 then answer is 0.01</remarks>
    Public Class Numeric
        ''' <summary>
        ''' The full original sentence passed
        ''' </summary>
        Private mSentence As String

        ''' <summary>
        ''' The text before the first occurence of the number
        ''' </summary>
        Private mTextBefore As String

        ''' <summary>
        ''' The text after the last occurence of the number
        ''' </summary>
        Private mTextAfter As String

        ''' <summary>
        ''' The number inside the sentence. If there are more than one number in the original then this value is the first
        ''' </summary>
        Private mNumber As Short

        ''' <summary>
        ''' Given any Decimal Value to the hundredth of a point then 'jiggle' up or down for an almost exact 1 penny
        ''' </summary>
        ''' <param name="decValue">The input value to round to nearest Penny</param>
        ''' <returns>
        ''' <c>decValue</c> returned as a rounded-up penny at least
        ''' </returns>
        ''' <remarks>
        ''' Given a decimal number, then the number is checked for legality, if a negative value was passed then the absolute value is taken, and set aside to be returned as a negative value.
        ''' Now the double by default is rounded to two decimal places, this will set most values in the correct range; however there is a catch,
        ''' The function handles as efficiently as it can, values such as that of 1.525 when rounded to two decimal places by the .Net Framework,
        ''' can value 1.53 instead of 1.525, which translates to an overhead of 0.005, which we handle by taking it away from the value given to us.
        ''' This is so we can handle it later. When this occurs we 'remember' the number, when multiplied by 100 does not contain any fractions,
        ''' and translates to a (Three) 3 (this is where the extra 0.005 can come in handy) we jiggle the amount by 0.005 to save an extra round
        ''' </remarks>
        ''' <seealso>Cell E2's code in Excel 2003 envronment formula: =ROUND(IF(RIGHT(ROUND(D2*100,3),1)&lt;=5,"0.01",TEXT(0.01,"0.00")),2)</seealso>
        ''' <exception cref="DivideByZeroException">If the user tries to run this with 0</exception>
        Public Function RoundToNearestPenny(ByRef decValue As Decimal) As Decimal
            Return decValue
        End Function

        ''' <summary>
        ''' This ensures randomness of numbers beyond the size of Value
        ''' </summary>
        ''' <param name="Highest"></param>
        Public Function RandomIdentifier(Optional ByRef Highest As Boolean = False) As String
            Return String.Empty
        End Function

        ''' <summary>
        ''' Generate a random number given the maximum and minimum values for the random ranges
        ''' </summary>
        ''' <param name="Min">The minimum value for the range | Required</param>
        ''' <param name="Max">The maximum value for the range | Optional</param>
        ''' <returns>The randomly generated number within the range supplied</returns>
        Function MakeRandomNumber(ByRef Min As Short, Optional ByRef Max As Short = 0) As Short
            Return 1
        End Function

        ''' <summary>
        ''' Calculates 6 numbers betwee 1 and 49, does not attempt to ensure actual random number generation
        ''' </summary>
        ''' <returns>A string representing the result of the 6 numbers Array</returns>
        ''' <exception cref="OutOfMemoryException">If we don't have enough room to create the 6 numbers of the <c>Long</c> type</exception>
        Public Function MakeUKLotteryNumbers(ByRef SkipArray As Collection) As String
            Return String.Empty
        End Function

        ''' <summary>
        ''' Used for simple string manipulation
        ''' </summary>
        ''' <param name="MaxValue">Maximum integer number</param>
        ''' <param name="Value">Current integer number</param>
        ''' <returns>A padded number string usually either be 00 or 000 adding the Value to the first 0 and length of zeros according to MaxValue</returns>
        Public Function LeadingZeros(ByRef MaxValue As Short, ByRef Value As Short) As String
            Return String.Empty
        End Function

        ''' <summary>
        ''' Rewrite numbers to their english equivalent (up to 15 digits and 99 decimal places)
        ''' </summary>
        ''' <param name="Value">The number to rewrite</param>
        ''' <returns>A string containing a written version of the number</returns>
        ''' <exception cref="NullReferenceException">If the value is null, or less than zero or greater than ten-to-the-power- 20.</exception>
        Public Function NumToText(ByRef Value As Double) As String
            Return String.Empty
        End Function

        ''' <summary>
        ''' Cut off the fixed decimal place after a certain number of characters
        ''' </summary>
        ''' <param name="Value">A floating point number (.NET Double type)</param>
        ''' <param name="Max">The max number of characters allowed after the decimal point. Default is 0 decimal places.</param>
        ''' <param name="Message">An optional message to put straight after the decimal point (e.g. "dps")</param>
        ''' <returns>A formatted String value with some right of the decimal point characters removed (and maybe replaced by part of a message)</returns>
        Public Function FixDecimalPlace(ByRef Value As Double, ByRef Max As Short, Optional ByRef Message As String = "") As String
            Return String.Empty
        End Function

        ''' <summary>
        ''' Allow Variants to call this directly - increments an Integer Value by 1 or an Object by the Length if it is a String value
        ''' </summary>
        ''' <param name="Value">A Variant Type array or string, can increase ints, doubles of at least DOUBLE size</param>
        ''' <returns>An incremented value of the type Double (negative or positive)</returns>
        Public Function Increment(ByVal Value As Object) As Object
            Return Value
        End Function

        ''' <summary>
        ''' Allow Variants to call this directly - decrements a value by 1 or an Object by the Length if it is a String value
        ''' </summary>
        ''' <param name="Value">A Variant Type can decrease ints, doubles of at least DOUBLE size</param>
        ''' <returns>An decremented value of the type Double (negative or positive)</returns>
        Public Function Decrement(ByVal Value As Object) As Object
            Return Value
        End Function

        ''' <summary>
        ''' Change any Long number to a base number between 2 and 36, can be used with it's reverse <c>LongToBase</c>
        ''' </summary>
        ''' <param name="Number">The input number to change to Integer, Long should suffice in the conversion</param>
        ''' <param name="Base">The target Base between 2 and 36 | <c>String</c> is used, so that 'A' is equivalent to 10 in Base 16</param>
        ''' <returns>A long number after the conversion to the new Base</returns>
        ''' <remarks>
        ''' This is essentially a reversal operation the test will check for reversal validity
        ''' This can be achieved by using it's fellow module Numeric.LongToBase(BaseToLong("Gu", 16), 16)
        ''' </remarks>
        ''' <exception cref="FormatException">If Base to Int conversion fails</exception>
        ''' <exception cref="InvalidCastException">If our conversion fails due to size</exception>
        Public Function BaseToLong(ByRef Number As String, ByVal Base As Short) As Integer
            Return 0
        End Function

        ''' <summary>
        ''' Reverse of <c>BaseToLong</c> function
        ''' </summary>
        ''' <remarks>"Gu" in Base 16 == 68 in Base 10 as a <c>Long</c> Type for later conversion to <c>Int32</c></remarks>
        ''' <param name="Number">Input base10 to base36</param>
        ''' <param name="Base">Output to the required Base between 2 and 36</param>
        Public Function LongToBase(ByVal Number As Integer, ByVal Base As Short) As String
            Return String.Empty
        End Function

        Public Function IsPrime(ByVal Value As Integer) As Boolean
            Return IsPrime
        End Function

        Public Function IsEven(ByVal Value As Integer) As Boolean
            ' VB's Mod keeps the sign of the dividend. -4 Mod 2 is 0, so negative even numbers are
            ' also reported as even.
            Return Value Mod 2 = 0
        End Function

        Public Function IsOdd(ByVal Value As Integer) As Boolean
            ' The test is <> 0 rather than = 1 because -3 Mod 2 gives -1. Comparing with 1 would
            ' report negative odd numbers as not odd.
            Return Value Mod 2 <> 0
        End Function

        ''' <summary>
        ''' Convert a HEX input to a 32-bit integer
        ''' </summary>
        ''' <param name="Value">The HEX number as input</param>
        ''' <returns>A Decimal Int-32 number as output of the UInt-32</returns>
        Public Function HexToDec(ByRef Value As Object) As Integer
            Return 0
        End Function

        ''' <summary>
        ''' Handle exponents of numbers 10^<paramref name="Number"/> e.g. 10^21000
        ''' </summary>
        ''' <param name="Exponent">Input string can be like '10^830987'</param>
        ''' <param name="Number">A value of 830983</param>
        ''' <returns>The result of 10^830983</returns>
        Private Function SuperNumber(ByRef Exponent As String, ByRef Number As Double) As Double
            Return 0
        End Function

        ''' <summary>
        ''' Handle setter exponent of 10 aka 10000 == 10^5 [multi-threadd]
        ''' </summary>
        ''' <param name="Exponent">A string can be like '10^2' etc.</param>
        Private Sub ExponentOf(ByRef Exponent As String)
        End Sub

        ''' <summary>
        ''' Before <c>Evaluate</c> make multi-threadded calculations
        ''' </summary>
        Private Sub ExponentObjects()
        End Sub

        ''' <summary>
        ''' Before we resort to multi-threaded, multi-functional <c>Evaluate</c>
        ''' </summary>
        ''' <param name="Number">A 16 digit number value</param>
        ''' <returns>A Double containing as much of the 16 digits as Double can handle</returns>
        Private Function ExponentNumber(ByRef Number As Short) As Double
            Return 0
        End Function

        ''' <summary>
        ''' Evaluate the string passed excluding everything up to the first discovered validity
        ''' </summary>
        ''' <param name="InputString">The sentence</param>
        ''' <param name="Decimals">Optional number of decimals</param>
        ''' <returns>The number appearing as the first number </returns>
        Public Function Evaluate(ByVal InputString As String, Optional ByRef Decimals As Integer = 0) As Decimal
            Return 0
        End Function

        ''' <summary>
        ''' Sort using a <seealso href="http://en.wikipedia.org/wiki/Bubble_sort">bubble sort algorithm</seealso>
        ''' </summary>
        ''' <param name="numbers">An unsorted array of short numbers</param>
        ''' <see cref="InsertionSort"/>
        Public Sub BubbleSort(ByRef numbers() As Short)
        End Sub

        ''' <summary>
        ''' Sort using a <seealso href="http://en.wikipedia.org/wiki/Selection_sort">selection sort algorithm</seealso>
        ''' </summary>
        ''' <param name="Items">An unsorted array of short numbers</param>
        ''' <see cref="BubbleSort"/>
        Public Sub SelectionSort(ByRef Items() As Short)
        End Sub

        ''' <summary>
        ''' Select the Lowest number for SelectionSort
        ''' </summary>
        ''' <param name="Numbers">The array that the selection sort is operating on</param>
        ''' <param name="Start">The start of the sorts threshold where the lowest value was positioned</param>
        ''' <param name="Stop">Every below this threshold the sort has sorted in order</param>
        ''' <returns>The lowest value between the range of Start to Stop</returns>
        Function FindLowest(ByRef Numbers() As Short, ByVal Start As Short, ByVal [Stop] As Short) As Short
            Return Start
        End Function

        ''' <summary>
        ''' Sort using a <seealso href="http://en.wikipedia.org/wiki/Insertion_sort">insertion sort algorithm</seealso>
        ''' </summary>
        ''' <param name="Items">An unsorted array of short numbers</param>
        ''' <see cref="BubbleSort"/>
        Public Sub InsertionSort(ByRef Items() As Short)
        End Sub

        ''' <summary>
        ''' Implement a <seealso href="http://en.wikipedia.org/wiki/Binary_search_algorithm">binary search</seealso>, for searching a sorted list
        ''' </summary>
        ''' <param name="Items">A sorted list (such as created by <c>BubbleSort</c></param>
        ''' <param name="SearchIn">The item to find in the array</param>
        ''' <returns>The index of the item, otherwise -1 if not found</returns>
        ''' <see cref="BubbleSort"/>
        Public Function BinarySearch(ByRef Items() As Short, ByVal SearchIn As Short) As Short
            Return 0
        End Function

        ''' <summary>
        ''' Implement a <seealso href="http://en.wikipedia.org/wiki/Linear_search">linear search</seealso>, for searching a sorted list
        ''' </summary>
        ''' <param name="Items">An unsorted array</param>
        ''' <param name="Search">The item to find in the array</param>
        ''' <returns>The index of the item, otherwise -1 if not found</returns>
        ''' <seealso cref="BinarySearch"/>
        Public Function LinearSearch(ByRef Items() As Short, ByVal Search As Short) As Short
            Return 0
        End Function

        ''' <summary>
        ''' Attempt to validate a string as a Guid
        ''' </summary>
        ''' <param name="text">A string to try to validate as a Guid</param>
        ''' <returns>Return 0 for false, anything else resolves true</returns>
        ''' <exception cref="SystemException">Failure due to a null being passed assigns it a false value</exception>
        Shared Function IsGuid(ByVal text As String) As Boolean
            Return False
        End Function

        ''' <summary>
        ''' Check if 1 or all of X is between X1 and X2 inclusive
        ''' </summary>
        ''' <returns>false for out of range or true for within range</returns>
        Shared Function InRange(ByVal x As Integer, ByVal X1 As Integer, Optional ByVal X2 As Integer = 0) As Integer
            Return 0
        End Function

        ''' <summary>
        ''' Check if 1 or all of X is between X1 and X2  inclusive
        ''' </summary>
        ''' <returns>false for out of range or true for within range</returns>
        Shared Function IsInRange(ByVal X As Integer, ByVal X1 As Integer, Optional ByVal X2 As Integer = 0) As Boolean
            ' Any positive InRange result counts as in range, and zero or a negative result counts
            ' as out of range. When X2 is left out it is 0.
            Return 0 < InRange(X, X1, X2)
        End Function

        ''' <summary>
        ''' Define a 50% mix of the subtractive primary colors based on the alpha channel (should return an average of 2 mixed colors)
        ''' </summary>
        ''' <param name="Color1"></param>
        ''' <param name="Color2"></param>
        ''' <returns>color1 if color2 is null or a ceil(div2 20%)</returns>
        Shared Function HalfMix(ByVal Color1 As Color, Optional ByVal Color2 As Color = Nothing) As Color
            ' When Color2 is left out it arrives as Color.Empty, because Nothing for a structure
            ' is its default value. Color.Empty is not equal to Color.Black even though both have
            ' ARGB 0, because Color equality also compares its name state.
            Return Color1
        End Function

        ''' <summary>
        ''' Takes an array of decimals and returns the value in the middle
        ''' </summary>
        ''' <param name="numbers">Array of decimals</param>
        ''' <returns>Median value</returns>
        Shared Function Median(numbers() As Decimal) As Decimal
            Return 0
        End Function

        ''' <summary>
        ''' Given a decimal number in text format, this function returns the number of decimal places
        ''' </summary>
        ''' <param name="StringDecimal">Decimal text number</param>
        ''' <returns>The number of decimal places</returns>
        Shared Function NumberOfDecimalPlaces(ByVal StringDecimal As String) As Integer
            Return 0
        End Function

        ''' <summary>
        ''' Given a double, this function returns the number of decimal places
        ''' </summary>
        ''' <param name="DoubleValue">Number to process</param>
        ''' <returns>The number of decimal places as an integer</returns>
        Shared Function NumberOfDecimalPlaces(ByVal DoubleValue As Double) As Integer
            Return 0
        End Function

    End Class
End Namespace
