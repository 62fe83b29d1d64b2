Namespace EnhControls

''' <summary>
''' Implementation of the IComparer interface
'''  that allows Strings containing Numbers to be
'''  compared logically.
'''  For example: "File9" will  be less than "File10"
''' </summary>
''' <remarks>
''' This algorithm also handles leading and embedded zeroes well
'''  (treats them as an insignificant leading zeroes).
'''  For example: "00001" will be equal to "1"
'''  or "0001Text0002Text" will be equal to "1text2text"
''' </remarks>
Public NotInheritable Class StringLogicalComparer
    Implements IComparer

    ''' <summary>
    ''' Create the Singleton instance at startup,
    ''' or when StringLogicalComparer class is first accessed
    ''' </summary>
    Private Shared ReadOnly instance As New StringLogicalComparer


    ''' <summary>
    ''' Access the Singleton instance
    ''' of the StringLogicalComparer class,
    ''' providing a global access point
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As IComparer
        Get
            ' The comparer holds no fields, so this one shared instance can serve every caller and
            ' sort.
            Return instance
        End Get
    End Property

    ''' <summary>
    ''' Instance constructor is marked Private
    '''  to prevent uncontrolled instantiation
    '''  of the StringLogicalComparer class
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' StringLogicalComparer Implementation of the
    ''' IComparer.Compare method for objects
    ''' </summary>
    ''' <returns>0 (x is equal to y)
    ''' &lt; 0 (x is less than y)
    ''' &gt; 0 (x is greater than y)</returns>
    ''' <remarks>x and y must be objects or values that can be treated as strings</remarks>
    Public Function Compare(x As Object, y As Object) As Integer _
        Implements IComparer.Compare
        If x Is Nothing Then Return If(y Is Nothing, 0, -1)
        If y Is Nothing Then Return 1
        Return CompareStrings(x.ToString(), y.ToString())
    End Function

    ''' <summary>
    ''' StringLogicalComparer Implementation of the
    ''' IComparer.Compare method for Strings
    ''' </summary>
    ''' <param name="x">First String</param>
    ''' <param name="y">Second String</param>
    ''' <returns>0 (x is equal to y)
    ''' &lt; 0 (x is less than y)
    ''' &gt; 0 (x is greater than y)</returns>
    Public Shared Function CompareStrings(x As String, y As String) As Integer
        Dim x1 As Integer = 0
        Dim y1 As Integer = 0

        ' The loop stops at the end of the shorter string, and the remaining lengths then decide
        ' the result.
        While x1 < x.Length AndAlso y1 < y.Length
            ' If both characters are digits,
            '  then retrieve the value of the
            '  number from the String

            If Char.IsNumber(x(x1)) AndAlso Char.IsNumber(y(y1)) Then
                Dim length1 As Integer = 0
                Dim length2 As Integer = 0
                ' Both digit runs are read whole, and their lengths can differ: "007" and "7" are
                ' both 7, with lengths 3 and 1.
                Dim result As Integer = CompareNumbers(x, x1, length1, y, y1, length2)

                ' If the retrieved values for
                '  the number are
                '  not equivalent, then
                '  we now know which String is
                '  less than or greater than the other
                If result <> 0 Then
                    Return result
                End If

                ' Each index moves past its own run, so "0001a" and "1a" both land on the "a" and
                ' stay aligned.
                x1 += length1
                y1 += length2
            Else

                ' Do a character comparison
                '  if both values are not digits
                If x(x1) <> y(y1) Then
                    ' This is an ordinal, case-sensitive comparison of UTF-16 code units. For
                    ' example, "T" minus "t" gives 84 - 116 = -32.
                    Return AscW(x(x1)) - AscW(y(y1))
                End If

                x1 += 1
                y1 += 1
            End If
        End While

        ' Compare length of the remaining Strings for equality
        Return (x.Length - x1) - (y.Length - y1)
    End Function

    ''' <summary>
    ''' Retrieves the numbers from specific
    ''' locations in both String references
    ''' and continues until it encounters a non-digit,
    ''' then compares them.
    ''' Also returns the lengths of the numbers
    ''' so that they can be used in a continued
    '''  iterative loop.
    ''' </summary>
    ''' <param name="value1">First String to evaluate</param>
    ''' <param name="index1">Starting position in the first String</param>
    ''' <param name="length1">Length of the number in the first String</param>
    ''' <param name="value2">Second String to evaluate</param>
    ''' <param name="index2">Starting position in the second String</param>
    ''' <param name="length2">Length of the number in the second String</param>
    ''' <returns>A negative, zero or positive value comparing the two numbers</returns>
    Private Shared Function CompareNumbers(value1 As Object, index1 As Integer, ByRef length1 As Int32,
                                           value2 As Object, index2 As Integer, ByRef length2 As Int32) As Integer
        Dim result1 As String = ""
        Dim result2 As String = ""
        length1 = 0
        length2 = 0

        ' Retrieve each character when it is a number
        '  and append it to the end of the result
        '  String
        While index1 < value1.ToString.Length AndAlso Char.IsNumber(value1.ToString.Chars(index1))
            result1 += value1.ToString.Chars(index1)
            index1 += 1
            length1 += 1
        End While

        While index2 < value2.ToString.Length AndAlso Char.IsNumber(value2.ToString.Chars(index2))
            result2 += value2.ToString.Chars(index2)
            index2 += 1
            length2 += 1
        End While

        ' Compare the digit runs place by place,
        '  ignoring leading zeroes
        Dim start1 As Integer = 0
        Dim start2 As Integer = 0
        While start1 < result1.Length AndAlso Char.GetNumericValue(result1(start1)) = 0
            start1 += 1
        End While
        While start2 < result2.Length AndAlso Char.GetNumericValue(result2(start2)) = 0
            start2 += 1
        End While
        If result1.Length - start1 <> result2.Length - start2 Then
            Return (result1.Length - start1) - (result2.Length - start2)
        End If
        For i As Integer = 0 To result1.Length - start1 - 1
            Dim d As Double = Char.GetNumericValue(result1(start1 + i)) - Char.GetNumericValue(result2(start2 + i))
            If d <> 0 Then Return Math.Sign(d)
        Next
        Return 0
    End Function

    Private Shared Sub GetNumberPosition(value As Object, index As Integer,
    strlen As Int32, ByRef startpos As Integer, ByRef length As Integer)

        ' Find the start and the length of the number
        While index < value.ToString.Length AndAlso Char.IsNumber(value.ToString.Chars(index))
            ' The start is written only while length is still zero, so callers must pass length as
            ' 0 to get a start position.
            If length = 0 Then startpos = index
            index += 1
            length += 1
        End While

    End Sub

End Class
End Namespace
